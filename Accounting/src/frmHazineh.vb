' Lists income and expense entries in a grid and lets the user filter, delete, edit and print
' them. MeIni sets up the form and loads the lookup lists into the shared DataSet ds. btnOK_Click
' writes a query into SQL, and btnRefresh_Click runs it and refills the grid. Every row that
' enters the grid adds its shown amount to txtSum through dgv_RowsAdded, and a delete subtracts
' the amounts of the rows it removes. The person combo takes either a list choice or free text,
' and the filter query handles the two cases differently.
Option Compare Text
Imports System.Data.SqlClient
Imports ZalleNix.Utility.Controls

Public Class frmHazineh
    ''' <summary>
    ''' Holds the query that btnRefresh_Click runs. MeIni sets a default query and btnOK_Click
    ''' replaces it with the filtered one.
    ''' </summary>
    Private SQL As String
    ''' <summary>
    ''' Shared store for the lookup tables Part, HType and PName, the loaded rows in Hazineh, and
    ''' the print table hzn.
    ''' </summary>
    Private ds As DataSet = New DataSet
    Private cmd As SqlCommand
    ''' <summary>
    ''' Text last typed into cboPName, saved on KeyUp so DropDownClosed can put it back.
    ''' </summary>
    Private ComboTxt = String.Empty

    ''' <summary>
    ''' Exits before showing anything if the permission check fails or any lookup fails to load.
    ''' </summary>
    Friend Sub MeIni()
        If Not RCheck(CurrentUser_Value, 70, True) Then Exit Sub
        InsertToLog("مشاهده ی هزینه/درآمد ", 10)

        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        SQL = "select * from vewHazineh"

        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text

        ' The extra first row has a NULL ID, so picking it gives a SelectedValue of DBNull.
        ' btnOK_Click reads that as "no filter on this field".
        If Not LoadData("select '-- هیچکدام --' PtName,NULL ID UNION select PtName,ID from Part order by PtName", "Part", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboPtName, ds.Tables("Part"), "PtName", "ID", True)
        cboPtName.SelectedIndex = 0

        If Not LoadData("select '-- هیچکدام --' HName,NULL ID UNION select HName,ID from HType order by HName", "HType", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboHName, ds.Tables("HType"), "HName", "ID", True)
        cboHName.SelectedIndex = 0

        ' The Tag holds a registry setting. The type-ahead filter below is hooked up only when
        ' that setting is not blank.
        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If Not FillcboPName(cboPName.Tag) Then Exit Sub
        ' Widens the drop-down to reach the right edge of lblPName, so long names fit.
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left


        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then
            AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        End If


        Dim fs = FontStyle.Regular
        ' A registry value of 1 makes the grid font bold. The size falls back to the form's own
        ' font size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), fs)

        Me.Show()
    End Sub


    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then
            btnSearch.PerformClick()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmHazineh_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)


    End Sub

    Private Sub txtSum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, False)
    End Sub

    ''' <summary>
    ''' A delete works on a whole document. Every grid row with the same SanadID is removed, and
    ''' each row's amount is taken off txtSum.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not CYear Then Exit Sub
        If Not RCheck(CurrentUser_Value, 703, True) Then Exit Sub

        If dgv.SelectedRows.Count < 1 Then Exit Sub
        ' Rows whose DID is below 1 cannot be deleted. btnUpdate_Click applies the same rule.
        If dgv.SelectedRows(0).Cells("DID").Value < 1 Then Exit Sub
        ' The database delete runs first. If stpD reports fewer than one affected record, the grid
        ' and the total stay unchanged.
        If stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, dgv.SelectedRows(0).Cells("SanadID").Value, True) < 1 Then Exit Sub

        ' The deleted SanadID is kept in the button's Tag. The loop below and the log line both
        ' use it.
        sender.Tag = dgv.SelectedRows(0).Cells("SanadID").Value
        ' Commas are stripped before Val because the amounts are shown with group separators. For
        ' example, "1,500" would otherwise read as 1.
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) - Val(dgv.SelectedRows(0).Cells("Amount").Value.ToString.Replace(",", ""))
        dgv.Rows.Remove(dgv.SelectedRows(0))

        ' The loop runs backwards so that removing a row does not shift the indexes still to be
        ' visited.
        For i As Integer = dgv.Rows.Count - 1 To 0 Step -1
            Dim dr As DataGridViewRow = dgv.Rows(i)
            If dr.Cells("SanadID").Value = sender.Tag Then
                txtSum.Text = Val(txtSum.Text.Replace(",", "")) - Val(dr.Cells("Amount").Value.ToString.Replace(",", ""))
                dgv.Rows.Remove(dr)
            End If

        Next

        InsertToLog("حذف هزینه/درآمد به شماره سند  " & sender.Tag.ToString, 10)
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        frmMain.mnuHInsert.PerformClick()
    End Sub


    ''' <summary>
    ''' Negative shown amounts are colored red. The shown amount is the stored one with its sign
    ''' flipped, so stored payments turn red.
    ''' </summary>
    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Orange
        End If
        SelRow(sender, e.RowIndex)

        ' Keeps the running total. After txtSum.Clear, Val("") gives 0, so the first row starts
        ' the sum from zero.
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        If dgv.SelectedRows(0).Cells("DID").Value < 1 Then Exit Sub

        ' Checks that the record still exists before editing, since another user may have deleted
        ' it after the grid was loaded.
        cmd = New SqlCommand("select count(ID) from Hazineh where ID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
        If Val(cmd.ExecuteScalar.ToString) < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbCrLf & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            Exit Sub
        End If

        ' The "Update" tag tells frmHInsert to edit the selected row instead of adding a new one.
        frmHInsert.Tag = "Update"
        frmHInsert.MeIni(False)
    End Sub


    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    ''' <summary>
    ''' While the filter box is open, the toolbar and bottom panel are locked and Escape cancels the
    ''' filter. Otherwise Escape closes the form.
    ''' </summary>
    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible

        If gbxFilter.Visible Then
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both dates must pass CheckDate before any query is built.
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        ' The date range always opens the condition list. Each condition, including this one, ends
        ' in " and", and the trailing one is trimmed afterwards.
        SQL = "SELECT Hazineh.SanadID,Hazineh.HTID,HType.HName,Hazineh.Amount,Sanad.IDate,Hazineh.PID,Hazineh.PName AS HPName,Persons.PName,Hazineh.PtID,Part.PtName,Hazineh.Description,Hazineh.ID,Sanad.DID FROM Persons RIGHT OUTER JOIN Sanad INNER JOIN Hazineh INNER JOIN Part ON Hazineh.PtID = Part.ID INNER JOIN HType ON Hazineh.HTID = HType.ID ON Sanad.ID = Hazineh.SanadID ON Persons.ID = Hazineh.PID where " &
          "IDate>='" & mskFDate.SelectedDate & "' and IDate<='" & mskTDate.SelectedDate & "' and"

        ' If the income box is cleared, only rows with a positive stored amount stay. If the
        ' expense box is cleared, only negative ones stay. The CheckedChanged handlers keep both
        ' boxes from being cleared at once.
        If Not chkDarAmad.Checked Then
            SQL += " Amount>0 AND"
        End If

        If Not chkHazineh.Checked Then
            SQL += " Amount<0 AND"
        End If

        If Not cboHName.SelectedValue Is DBNull.Value Then SQL += " HTID=" & Val(cboHName.SelectedValue) & " and"
        If Not cboPtName.SelectedValue Is DBNull.Value Then SQL += " PtID=" & Val(cboPtName.SelectedValue) & " and"
        ' With no list choice, the typed text is matched with LIKE as a substring. Single quotes
        ' are doubled, and two pairs of characters are swapped by code point inside SQL.
        If IsNothing(cboPName.SelectedValue) Then
            SQL += " Hazineh.PName like replace(replace(N'%" & cboPName.Text.Trim.Replace("'", "''") & "%',nchar(1610),nchar(1740)),nchar(1603),nchar(1705)) and"
        Else
            ' The combo's values are Codes, and PName's primary key is Code (set in FillcboPName).
            ' Find maps the chosen Code to the person's ID for the PID filter.
            Dim idP = ds.Tables("PName").Rows.Find(cboPName.SelectedValue)("ID")
            SQL += " Hazineh.PID=" & idP.ToString & " and"
        End If

        ' Removes the last four characters, the space and "and". For example, "... PtID=3 and"
        ' becomes "... PtID=3".
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)

        SQL += " ORDER BY Hazineh.ID"

        ' The grid's Tag keeps a readable date-range text. The print report and the log line reuse
        ' it.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate

        btnRefresh_Click(sender, New System.EventArgs)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' If the load fails, the grid and total are left untouched.
        If Not LoadData(SQL, "Hazineh", ds, cnnAccounting, True) Then Exit Sub
        ' The grid and total are cleared before refilling, because dgv_RowsAdded rebuilds txtSum
        ' row by row.
        dgv.Rows.Clear()
        txtSum.Clear()
        Dim type = ""

        For Each dr As DataRow In ds.Tables("Hazineh").Rows

            ' A positive stored amount gets the first label, and zero or negative gets the second.
            If dr("Amount") > 0 Then
                type = "پرداخت"
            Else
                type = "دریافت"
            End If
            ' Amount is multiplied by -1. A stored 500 (payment) shows as -500. The first cell is
            ' a 1-based row number.
            ' Rows go in with Insert at the end rather than Add: Mono raises RowsAdded before Add has set
            ' the values, and the RowsAdded handler reads them.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, type, dr("SanadID"), dr("HTID"), dr("HName"), dr("Amount") * (-1), dr("IDate"), dr("PID"), dr("HPName") & dr("PName"), dr("PtID"), dr("PtName"), dr("Description"), dr("ID"), dr("DID"))

        Next
        ' Closes the filter box once the grid is filled, which also unlocks the toolbar.
        btnCancel.PerformClick()
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    ''' <summary>
    ''' In VB, Not True is 0 and Not False is -1. Checking the box therefore selects the first item,
    ''' and clearing it selects nothing.
    ''' </summary>
    Private Sub chkPtName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cboPtName.Enabled = sender.Checked
        If cboPtName.Items.Count > 0 Then cboPtName.SelectedIndex = Not sender.Checked


    End Sub

    Private Sub chkHName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        cboHName.Enabled = sender.Checked
        If cboHName.Items.Count > 0 Then cboHName.SelectedIndex = Not sender.Checked
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click

        Dim csb As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        ' The report folder sits beside the database folder. Cutting five characters from the
        ' database's directory and adding "\Reports" turns "C:\App\Data" into "C:\App\Reports".
        Dim Path As String = System.IO.Path.GetDirectoryName(csb.AttachDBFilename)
        Path = Path.Substring(0, Path.Length - 5)

        ' Builds the hzn print table with these column names and types.
        PrintTable(ds, "hzn", New String() {"Amaliat|String",
                                            "SanadID|Int64",
                                            "HName|String",
                                            "Amount|String",
                                            "IDate|String",
                                            "PName|String",
                                            "PtName|String",
                                            "Description|String"})

        If sender Is mnuAllRows Then

            For Each dr As DataGridViewRow In dgv.Rows
                ' Rows hidden by a search are skipped. Amounts are reformatted with group
                ' separators and up to four decimals.
                If dr.Visible Then ds.Tables("hzn").Rows.Add(dr.Cells("Amaliat").Value, dr.Cells("SanadID").Value.ToString.Replace(",", ""), dr.Cells("HName").Value, Format(Val(dr.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), dr.Cells("IDate").Value, dr.Cells("PName").Value, dr.Cells("PtName").Value, dr.Cells("Description").Value)
            Next

            ' The report total is the current txtSum, which covers all loaded rows, not only the
            ' visible ones.
            frmCReporting.Reporting(Path & "\Reports", "hzn", ds.Tables("hzn"), "IDate=" & frmMain.lblNow.Text & "&Filter=" & dgv.Tag & "&Sum=" & txtSum.Text)
        Else
            ' For a selection, the total is recomputed in txtSum.Tag from only the selected
            ' visible rows. For example, selected rows of -500 and 200 give -300.
            txtSum.Tag = 0
            For Each dr As DataGridViewRow In dgv.Rows
                If dr.Visible Then
                    If dr.Selected Then
                        ds.Tables("hzn").Rows.Add(dr.Cells("Amaliat").Value, dr.Cells("SanadID").Value.ToString.Replace(",", ""), dr.Cells("HName").Value, Format(Val(dr.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), dr.Cells("IDate").Value, dr.Cells("PName").Value, dr.Cells("PtName").Value, dr.Cells("Description").Value)
                        txtSum.Tag += Val(dr.Cells("Amount").Value.ToString.Replace(",", ""))
                    End If
                End If
            Next
            frmCReporting.Reporting(Path & "\Reports", "hzn", ds.Tables("hzn"), "IDate=" & frmMain.lblNow.Text & "&Filter=" & dgv.Tag & "&Sum=" & Format(txtSum.Tag, "###,0.####"))

        End If


        InsertToLog("چاپ " & Me.Text & " " & dgv.Tag, 10)
    End Sub

    Private Sub chkPName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        cboPName.Enabled = sender.Checked
        ' Same index trick as chkPtName_CheckedChanged: checked picks item 0, unchecked clears the
        ' selection.
        If cboPName.Items.Count > 0 Then cboPName.SelectedIndex = Not sender.Checked
    End Sub

    Private Sub cboPName_GotFocus(sender As Object, e As EventArgs) Handles cboPName.GotFocus
        Sel(sender)
    End Sub
    Private Sub cboPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub


    Private Sub cboPName_LostFocus(sender As Object, e As EventArgs) Handles cboPName.LostFocus
        sender.Text = sender.Text.Trim
    End Sub
    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub


    Private Sub mskTDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskFDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboHName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboHName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPtName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkHName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub frmHazineh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Insert Then btnInsert.PerformClick()
        If e.KeyCode = Keys.Delete Then btnDelete.PerformClick()
        If e.KeyCode = Keys.F2 Then btnUpdate.PerformClick()
    End Sub

    Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
        Radif(sender, False)
    End Sub

    ''' <summary>
    ''' When the typed text is not a number and closing the list left nothing selected, the typed
    ''' free text is restored instead of being lost.
    ''' </summary>
    Private Sub cboPName_DropDownClosed(sender As Object, e As EventArgs) Handles cboPName.DropDownClosed
        If IsNumeric(ComboTxt) Then Exit Sub
        If sender.SelectedItem Is Nothing Then
            sender.SelectedIndex = -1
            sender.Text = ComboTxt
        End If
    End Sub


    Private Sub cboPName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboPName.KeyUp
        ComboTxt = sender.Text.Trim
    End Sub

    Private Sub cboPName_Enter(sender As Object, e As EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub

    ''' <summary>
    ''' A blank entry clears the selection. The red background marks free text that matches no list
    ''' item, and white marks a real choice.
    ''' </summary>
    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        sender.Text = sender.Text.Trim
        If String.IsNullOrWhiteSpace(sender.Text) Then
            sender.SelectedIndex = -1
        End If
        If cboPName.SelectedValue IsNot Nothing Then
            cboPName.BackColor = Color.White
        Else
            cboPName.BackColor = Color.Red
        End If
    End Sub

    Private Sub cboPName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        ' Opens the list as soon as a typing key is pressed, so matches show while the user types.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True

    End Sub

    Private Sub cboPName_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
            e.SuppressKeyPress = True
            If Not String.IsNullOrWhiteSpace(sender.Text) Then
                sender.Text = sender.Text.Trim
                ' A number typed without a selection is treated as a person's Code. The full table
                ' is bound again so every Code can be found.
                If sender.SelectedValue Is Nothing AndAlso IsNumeric(sender.Text) Then
                    Dim ct As Object = cboPName.Text
                    If cboPName.DataSource IsNot ds.Tables("PName") Then
                        RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
                    End If
                    If Long.TryParse(ct, Nothing) Then cboPName.SelectedValue = CLng(ct)

                    If cboPName.SelectedValue Is Nothing Then
                        cboPName.Text = ct
                    End If
                End If
            End If
            FocusNextControl(sender.Parent, sender, e)
        End If


    End Sub

    ''' <summary>
    ''' Only runs once the combo has a ValueMember, that is, after FillcboPName has bound it.
    ''' </summary>
    Private Sub cboPName_TextUpdate(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then Exit Sub
        Dim ct As Object = cboPName.Text
        If Not String.IsNullOrWhiteSpace(ct) Then

            Dim dv As DataView = New DataView(ds.Tables("PName"))
            ' Filters names with a substring LIKE on the display column. EscapeLike handles the
            ' LIKE special characters in the typed text.
            dv.RowFilter = String.Format("{1} LIKE '%{0}%'", EscapeLike(ct), cboPName.DisplayMember)

            If dv.Count > 0 Then
                RefreshDataSource(cboPName, dv, cboPName.DisplayMember, cboPName.ValueMember, True)
            Else
                ' With no match, the full list is restored instead of showing an empty drop-down.
                If cboPName.DataSource IsNot ds.Tables("PName") Then
                    RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
                End If
            End If

        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), cboPName.DisplayMember, cboPName.ValueMember, True)
        End If

        ' Rebinding resets the combo text, so the typed text is put back and the caret moved to
        ' its end.
        cboPName.Text = ct
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub


    Private Function FillcboPName(p1 As Object) As Boolean
        Dim cmds = "select ID,Code,PName from Persons "
        cmds += "order by PName"


        If Not LoadData(cmds, "PName", ds, cnnAccounting, True) Then Return False
        ' Code becomes the key so Rows.Find can look up a person by the combo's value, which is
        ' also Code.
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns.Item("Code")}

        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        Return True

    End Function

    ''' <summary>
    ''' Stops both type boxes from being cleared: clearing one checks the other, so at least one
    ''' sign of amount is always queried.
    ''' </summary>
    Private Sub chkHazineh_CheckedChanged(sender As Object, e As EventArgs) Handles chkHazineh.CheckedChanged
        If Not sender.Checked Then chkDarAmad.Checked = True
    End Sub

    Private Sub chkDarAmad_CheckedChanged(sender As Object, e As EventArgs) Handles chkDarAmad.CheckedChanged
        If Not sender.Checked Then chkHazineh.Checked = True
    End Sub

End Class
