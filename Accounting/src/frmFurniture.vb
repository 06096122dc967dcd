' Lists furniture asset rows joined with their voucher (Sanad), type and person, filters them by
' date range, type and person, and keeps a running Amount total in txtSum. MeIni must run first:
' it checks access, binds the two lookup combos from the shared DataSet and stores the unfiltered
' query in SQL. btnOK rebuilds SQL from the filter and calls btnRefresh_Click, which reloads the
' "Furniture" table and refills the grid row by row. Each added row raises dgv_RowsAdded, which
' adds its Amount to txtSum, and deletion subtracts it again. Printing copies visible grid rows
' into an "frn" table in the same DataSet for the report form.
Option Compare Text

Imports System.Data.SqlClient

Public Class frmFurniture
    ''' <summary>
    ''' Holds the current listing query; Refresh reruns whatever it last held, so a refresh keeps
    ''' the last filter.
    ''' </summary>
    Dim SQL As String
    ''' <summary>
    ''' Shared by the PName and FrType lookups, the Furniture listing and the "frn" print table.
    ''' </summary>
    Dim ds As New DataSet
    Dim cmd As SqlCommand

    ''' <summary>
    ''' Fills nothing into the grid; only the filter's OK or Refresh loads rows. It returns without
    ''' showing the form if the access check or either lookup load fails.
    ''' </summary>
    Friend Sub MeIni()

        If Not RCheck(CurrentUser_Value, 8000, True) Then
            Exit Sub
        End If

        InsertToLog("مشاهده ی  " & Me.Text, 9)

        Me.MdiParent = frmMain

        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        ' Both ends of the date range start at the date shown on the main form, so the default
        ' filter covers that one day.
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        ' Both lookups and the asset list share the one DataSet; each combo is bound to its own
        ' table, as Mono's combo does not follow a "Table.Column" member through a DataSet.
        If Not LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        cboPName.DataSource = ds.Tables("PName")
        cboPName.DisplayMember = "PName"
        cboPName.ValueMember = "ID"

        If Not LoadData("select FrName,ID from FrType order by FrName", "FrType", ds, cnnAccounting, True) Then Exit Sub
        cboFrName.DataSource = ds.Tables("FrType")
        cboFrName.DisplayMember = "FrName"
        cboFrName.ValueMember = "ID"

        ' Clears the selection left by binding, so each combo starts empty until its checkbox is
        ' ticked.
        For Each obj In gbxFilter.Controls
            If TypeOf obj Is ComboBox Then
                obj.SelectedIndex = -1
            End If
        Next

        ' Persons is on the outer side, so a furniture row with no matching person is still listed
        ' with a null PPName, while rows without a matching FrType or Sanad are dropped.
        SQL = "SELECT Furniture.*, Sanad.IDate, Persons.PName as PPName, FrType.FrName, Sanad.DID " _
            & "FROM Persons RIGHT OUTER JOIN Sanad INNER JOIN " _
            & "FrType INNER JOIN Furniture ON FrType.ID = Furniture.FTID ON " _
            & "Sanad.ID = Furniture.SanadID ON Persons.ID = Furniture.PID"

        ' Each drop-down list stretches to the right edge of the checkbox beside its combo.
        cboPName.DropDownWidth = chkPName.Right - cboPName.Left
        cboFrName.DropDownWidth = chkFrName.Right - cboFrName.Left

        Dim FStyle As FontStyle = FontStyle.Regular

        ' A stored FontStyle of 1 makes the grid bold; any other value keeps it regular, and
        ' FontSize falls back to the form's own size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then
            FStyle = FontStyle.Bold
        End If

        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), FStyle)

        Me.Show()

    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counterpart of the False calls in MeIni, made when the form closes.
    ''' </summary>
    Private Sub frmFurniture_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
    End Sub

    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, False)
    End Sub

    ''' <summary>
    ''' Only rows whose DID is -7 can be deleted, and only after access and CYear checks. The grid
    ''' is untouched unless stpD reports at least one affected row.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        If Not RCheck(CurrentUser_Value, 80003, True) Then
            Exit Sub
        End If

        If Not CYear Then
            Exit Sub
        End If

        If dgv.SelectedRows.Count < 1 Then
            Exit Sub
        End If

        If dgv.SelectedRows(0).Cells("DID").Value <> -7 Then
            Exit Sub
        End If

        If stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, dgv.SelectedRows(0).Cells("SanadID").Value, True) < 1 Then Exit Sub

        Dim msg As String = ""
        ' Captured before the row is removed, for the log entry.
        msg = dgv.SelectedRows(0).Cells("Code").Value.ToString

        ' The button's Tag temporarily holds the SanadID so the loop can find sibling rows of the
        ' same voucher.
        sender.Tag = dgv.SelectedRows(0).Cells("SanadID").Value

        txtSum.Text = Val(txtSum.Text.Replace(",", "")) - Val(dgv.SelectedRows(0).Cells("Amount").Value.ToString.Replace(",", ""))
        dgv.Rows.Remove(dgv.SelectedRows(0))

        ' Walks backwards so removing a row never shifts an unvisited index. Example: rows of
        ' voucher 12 with amounts 100, 200 and -50, and a total of 1,000, leave 1000-100-200+50 =
        ' 750.
        For i As Integer = dgv.Rows.Count - 1 To 0 Step -1
            Dim rm As DataGridViewRow = dgv.Rows(i)
            If rm.Cells("SanadID").Value = sender.Tag Then
                txtSum.Text = Val(txtSum.Text.Replace(",", "")) - Val(rm.Cells("Amount").Value.ToString.Replace(",", ""))
                dgv.Rows.Remove(rm)
            End If
        Next

        InsertToLog("حذف اموال با کد " & msg, 9)

    End Sub

    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        frmMain.mnuFrInsert.PerformClick()
    End Sub

    ''' <summary>
    ''' Fires once per inserted row during Refresh, so txtSum is rebuilt from zero as the grid
    ''' fills.
    ''' </summary>
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded

        ' Commas are stripped before Val, so "1,250" counts as 1250; negative amounts are shown in
        ' red.
        If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
        End If

        SelRow(sender, e.RowIndex)
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))

    End Sub

    ''' <summary>
    ''' Only rows with DID -7 can be edited. The row's ID is checked in the database first, so a row
    ''' already deleted elsewhere is reported rather than opened.
    ''' </summary>
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click

        If dgv.SelectedRows.Count < 1 Then
            Exit Sub
        End If

        If dgv.SelectedRows(0).Cells("DID").Value <> -7 Then
            Exit Sub
        End If

        ' Runs on cnnAccounting without opening it, so that connection must already be open.
        cmd = New SqlCommand("select count(ID) from Furniture where ID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)

        If Val(cmd.ExecuteScalar.ToString) < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbCrLf & _
                "این ردیف توسط کاربر دیگری حذف شده است", vbCritical + vbMsgBoxRight, "حسابداری فارس")
            Exit Sub
        End If

        ' The Tag must be set before MeIni so the insert form starts in update mode.
        frmFrInsert.Tag = "Update"

        frmFrInsert.MeIni(False)

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub
    ''' <summary>
    ''' While the filter box is open, the rest of the form is disabled and Escape maps to btnCancel
    ''' instead of btnClose.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged

        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible

        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If Not CheckDate(mskFDate) Then
            Exit Sub
        End If

        If Not CheckDate(mskTDate) Then
            Exit Sub
        End If

        ' Quotes in the dates are doubled. Every optional condition ends in " and"; the trailing
        ' four characters are trimmed afterwards.
        SQL = "SELECT Furniture.*, Sanad.IDate, Persons.PName as PPName, FrType.FrName, Sanad.DID " _
            & "FROM Persons RIGHT OUTER JOIN Sanad INNER JOIN " _
            & "FrType INNER JOIN Furniture ON FrType.ID = Furniture.FTID ON " _
            & "Sanad.ID = Furniture.SanadID ON Persons.ID = Furniture.PID" _
            & " where IDate>='" & mskFDate.SelectedDate.Replace("'", "''") & "' and IDate<='" & mskTDate.SelectedDate.Replace("'", "''") & "' and"

        ' With type 5 chosen, " FTID=5 and" is appended, then its " and" is trimmed if nothing
        ' follows.
        If chkFrName.Checked Then
            SQL &= " FTID=" & Val(cboFrName.SelectedValue).ToString & " and"
        End If

        If chkPName.Checked Then
            SQL &= " PID=" & Val(cboPName.SelectedValue).ToString & " and"
        End If

        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)

        ' Text describing the date range, reused as the report's Filter parameter and in the print
        ' log.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate

        btnRefresh_Click(sender, New EventArgs)
    End Sub

    ''' <summary>
    ''' If LoadData fails, the grid keeps its old rows and total.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click

        If Not LoadData(SQL, "Furniture", ds, cnnAccounting, True) Then Exit Sub

        dgv.Rows.Clear()
        ' Cleared so dgv_RowsAdded can total the fresh rows from zero.
        txtSum.Clear()

        For Each rw As DataRow In ds.Tables("Furniture").Rows
            ' Values must follow the designer's column order. The first value is the row number.
            ' PName joins Furniture's own PName with the person's name, so Furniture must have a
            ' PName column.
            ' Insert at the end rather than Add: Mono raises RowsAdded before Add has set the values.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, rw("SanadID"), rw("Code"), rw("FTID"), rw("FrName"), rw("Quantity"), rw("Amount"), _
                 rw("IDate"), rw("PID"), rw("PName") & rw("PPName"), rw("Disposed"), rw("Description"), rw("DID"), rw("ID"))
        Next

        ' Hides the filter box, which also re-enables the form through gbxFilter_VisibleChanged.
        btnCancel.PerformClick()
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub chkPtName_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Not on a Boolean gives an integer index: checked selects item 0, unchecked gives -1,
    ''' clearing the selection.
    ''' </summary>
    Private Sub chkFrName_CheckedChanged(sender As Object, e As EventArgs) Handles chkFrName.CheckedChanged

        cboFrName.Enabled = sender.Checked

        If cboFrName.Items.Count > 0 Then
            cboFrName.SelectedIndex = Not (sender.Checked)
        End If

    End Sub

    ''' <summary>
    ''' Drops the last five characters of the database folder, so "D:\Acc\Data" becomes "D:\Acc" and
    ''' reports are read from "D:\Acc\Reports".
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click

        Dim cnnsb As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim ReportPath = System.IO.Path.GetDirectoryName(cnnsb.AttachDBFilename)
        ReportPath = ReportPath.Substring(0, ReportPath.Length - 5)

        ' Rows added below must supply these nine columns in this order.
        PrintTable(ds, "frn", New String() {"SanadID|Int64", "Code|String", "FrName|String", "Quantity|String", _
                    "Amount|String", "IDate|String", "PName|String", "Disposed|String", "Description|String"})

        ' All rows means every visible row, since a search may hide some. The selected-rows branch
        ' also requires selection. Disposed rows get a fixed label in that column and others an
        ' empty string.
        If sender Is mnuAllRows Then
            For Each rw As DataGridViewRow In dgv.Rows
                If rw.Visible Then
                    If rw.Cells("Disposed").Value Then
                        ' Quantity and Amount are reformatted with "###,0.####", so 1234.5 prints
                        ' as "1,234.5".
                        ds.Tables("frn").Rows.Add(rw.Cells("SanadID").Value.ToString.Replace(",", ""), rw.Cells("Code").Value.ToString, rw.Cells("FrName").Value, _
                                              Format(Val(rw.Cells("Quantity").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(rw.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), rw.Cells("IDate").Value, rw.Cells("PName").Value, _
                                             "مستهلک شده", rw.Cells("Description").Value)
                    Else
                        ds.Tables("frn").Rows.Add(rw.Cells("SanadID").Value.ToString.Replace(",", ""), rw.Cells("Code").Value.ToString, rw.Cells("FrName").Value, _
                                              Format(Val(rw.Cells("Quantity").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(rw.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), rw.Cells("IDate").Value, rw.Cells("PName").Value, _
                                             "", rw.Cells("Description").Value)
                    End If
                End If
            Next

            ' Sum is txtSum's text, which totals every loaded row, hidden or not.
            frmCReporting.Reporting(ReportPath & "\Reports", "frn", ds.Tables("frn"), _
                    ("IDate=" & frmMain.lblNow.Text & "&Filter=") + dgv.Tag + "&Sum=" + txtSum.Text)

        Else

            ' txtSum.Tag is reused as the total of only the printed rows, starting at zero.
            txtSum.Tag = 0

            For Each rw As DataGridViewRow In dgv.Rows
                If rw.Visible AndAlso rw.Selected Then
                    If rw.Cells("Disposed").Value Then

                        ds.Tables("frn").Rows.Add(rw.Cells("SanadID").Value.ToString.Replace(",", ""), rw.Cells("Code").Value.ToString, rw.Cells("FrName").Value, _
                                              Format(Val(rw.Cells("Quantity").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(rw.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), rw.Cells("IDate").Value, rw.Cells("PName").Value, _
                                             "مستهلک شده", rw.Cells("Description").Value)
                    Else
                        ds.Tables("frn").Rows.Add(rw.Cells("SanadID").Value.ToString.Replace(",", ""), rw.Cells("Code").Value.ToString, rw.Cells("FrName").Value, _
                                              Format(Val(rw.Cells("Quantity").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(rw.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), rw.Cells("IDate").Value, rw.Cells("PName").Value, _
                                             "", rw.Cells("Description").Value)
                    End If
                    txtSum.Tag += Val(rw.Cells("Amount").Value.ToString.Replace(",", ""))
                End If
            Next

            frmCReporting.Reporting(ReportPath & "\Reports", "frn", ds.Tables("frn"), _
                       ("IDate=" & frmMain.lblNow.Text & "&Filter=") + dgv.Tag + "&Sum=" + Format(txtSum.Tag, "###,0.####"))

        End If

        InsertToLog("چاپ  " + Me.Text + " " + dgv.Tag, 9)

    End Sub

    ''' <summary>
    ''' Same checked-to-index mapping as chkFrName: checked selects item 0, unchecked clears the
    ''' selection.
    ''' </summary>
    Private Sub chkPName_CheckedChanged(sender As Object, e As EventArgs) Handles chkPName.CheckedChanged

        cboPName.Enabled = sender.Checked

        If cboPName.Items.Count > 0 Then
            cboPName.SelectedIndex = Not (sender.Checked)
        End If

    End Sub

    ''' <summary>
    ''' Each filter control passes its key press to FocusNextControl with its container, so keys
    ''' move focus through the filter box.
    ''' </summary>
    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboFrName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboFrName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkFrName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkFrName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Flips the Disposed flag of the first selected row. It is gated only by CYear and a
    ''' selection, not by DID. The database is asked for the opposite of the current value, and the
    ''' grid cell is flipped only after stpFurniture reports at least one affected row.
    ''' </summary>
    Private Sub btnState_Click(sender As Object, e As EventArgs) Handles btnState.Click

        If Not CYear Then
            Exit Sub
        End If

        If dgv.SelectedRows.Count < 1 Then
            Exit Sub
        End If

        If dgv.SelectedRows(0).Cells("Disposed").Value = False Then
            If stpFurniture(cnnAccounting, Enums.TriAction.Update, 0, -1, " ", 0, True, "", 0, 0, 0, dgv.SelectedRows(0).Cells("ID").Value, True) < 1 Then Exit Sub
        Else
            If stpFurniture(cnnAccounting, Enums.TriAction.Update, 0, -1, " ", 0, False, "", 0, 0, 0, dgv.SelectedRows(0).Cells("ID").Value, True) < 1 Then Exit Sub
        End If

        If dgv.SelectedRows(0).Cells("Disposed").Value = False Then
            dgv.SelectedRows(0).Cells("Disposed").Value = True
        Else
            dgv.SelectedRows(0).Cells("Disposed").Value = False
        End If

    End Sub
End Class
