' Lists rows of the vewSHistory view that have at least one of the BHID, CHID, RRCID, ORCID, CrID
' or DcID columns set, filtered by date, Babat, type and person. MeIni checks rights, fills the
' lookup combos and opens the filter box. btnOK_Click builds the shared SQL string and hands off
' to btnRefresh_Click. That method runs the query, works out a label and an account name for each
' row, and inserts grid rows. Each insert fires dgv_RowsAdded, which keeps the running totals that
' printing later reads.
Option Compare Text

Public Class frmPayments
    Dim SQL As String
    Dim ds As New DataSet
    Dim cmd As SqlClient.SqlCommand

    Friend Sub MeIni()
        ' Leaves before anything is loaded or shown when RCheck rejects the current user for this
        ' code, so the form never opens without the right.
        If Not RCheck(CurrentUser_Value, 200006, True) Then Exit Sub
        ' Parenting and saved layout are applied only on the first call; later calls just reload
        ' the lookups and show the form again.
        If Not Me.Created Then
            Me.MdiParent = frmMain
            FormSettings(Me, False, 0)
            GridSettings(dgv, False)
        End If
        If Not LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        cboPName.DataSource = ds.Tables("PName")
        ' Bound to the table itself with plain member names: Mono's ComboBox throws on a value set through "table.column" paths.
        cboPName.DisplayMember = "PName"
        cboPName.ValueMember = "ID"

        If Not LoadData("select Babat,DID from Babat order by Babat", "Babat", ds, cnnAccounting, True) Then Exit Sub
        cboBabat.DataSource = dsAccounting.Tables("Babat")
        cboBabat.DisplayMember = "Babat"
        cboBabat.ValueMember = "DID"
        ' DataTableCollection.Add throws when a table of the same name already exists, so a second
        ' MeIni call first drops the table built by the last one.
        If ds.Tables.Contains("Type") Then ds.Tables.Remove("Type")
        ds.Tables.Add("Type")
        ds.Tables("Type").Columns.Add("Type", GetType(String))
        ds.Tables("Type").Columns.Add("Key", GetType(String))
        ' The Key values are the column-name prefixes used by btnOK_Click, which builds e.g. "CHID
        ' is not null" from "CH". Two rows share "BH", and btnOK_Click tells them apart by index
        ' and the sign of Amount.
        ds.Tables("Type").Rows.Add("نقدی", "CH")
        ds.Tables("Type").Rows.Add("دریافت چک", "RRC")
        ds.Tables("Type").Rows.Add("دریافت فیش بانکی", "BH")
        ds.Tables("Type").Rows.Add("پرداخت چک/سند بانکی", "BH")
        ds.Tables("Type").Rows.Add("خرج چک", "ORC")
        ds.Tables("Type").Rows.Add("اعتباری", "Cr")
        ds.Tables("Type").Rows.Add("تخفیف", "Dc")
        cboType.DataSource = ds.Tables("Type")
        cboType.DisplayMember = "Type"
        cboType.ValueMember = "Key"
        cboDate.SelectedIndex = 0
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        ' Default query with no date or other filter, so Refresh still works if it is pressed
        ' before the filter is ever confirmed.
        SQL = "SELECT * from vewSHistory WHERE (BHID is not null or CHID is not null or RRCID is not null or ORCID is not null or CrID is not null or DcID is not null) "
        ' Opens with the filter box shown; gbxFilter_VisibleChanged then disables the bottom panel
        ' and toolstrip until a filter is applied or cancelled.
        gbxFilter.Visible = True
        ' Widens the dropdown so long names stretch to the right edge of chkPName.
        cboPName.DropDownWidth = chkPName.Right - cboPName.Left
        dgv.Font = New Font(Me.Font.Name, 10, FontStyle.Regular)
        MyBase.Show()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves form and grid layout with the same helpers MeIni used to restore them, then releases
    ''' the shared dataset.
    ''' </summary>
    Private Sub frmPayments_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub txtSumTedad_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged, txtTotal.TextChanged, txtMinus.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub dgvGHistory_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Amount cells can hold comma-grouped text, so commas are removed before Val; negative
        ' rows are drawn in red.
        If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then
            dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Drawing.Color.Red
            dgv.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Drawing.Color.Orange
        End If
        SelRow(sender, e.RowIndex)
        ' Totals grow by one row at a time and rely on btnRefresh_Click clearing the three boxes
        ' before inserting; Val of an empty box is 0. Example: amounts 1,000 and -300 give Sum
        ' 1000, Minus 300, Total 700.
        If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) > 0 Then txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
        If Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then txtMinus.Text = Val(txtMinus.Text.Replace(",", "")) + Math.Abs(Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", "")))
        txtTotal.Text = Val(txtTotal.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString.Replace(",", ""))
    End Sub

    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is up, the rest of the form is locked and Escape cancels the filter
        ' instead of closing the form.
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub chkGName_CheckedChanged(sender As Object, e As EventArgs) Handles chkBabat.CheckedChanged
        cboBabat.Enabled = sender.Checked
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        ' Index 1 filters on RDate and any other index on IDate. Both dates are put into the SQL
        ' text as quoted strings.
        If cboDate.SelectedIndex = 1 Then
            ' Every clause ends with " and" so the next one can be appended; the trailing one is
            ' cut off before the query runs.
            SQL = "SELECT * from vewSHistory WHERE (BHID is not null or CHID is not null or RRCID is not null or ORCID is not null or CrID is not null or DcID is not null) and RDate<='" & mskTDate.SelectedDate & "'" & "and RDate>='" & mskFDate.SelectedDate & "' and"
        Else
            SQL = "SELECT * from vewSHistory WHERE (BHID is not null or CHID is not null or RRCID is not null or ORCID is not null or CrID is not null or DcID is not null) and IDate<='" & mskTDate.SelectedDate & "'" & "and IDate>='" & mskFDate.SelectedDate & "' and"

        End If
        If chkBabat.Checked Then
            ' The entry with value 3 means any positive DID; btnRefresh_Click maps positive DIDs
            ' back to that same entry for display.
            If cboBabat.SelectedValue = 3 Then
                SQL &= " DID>0 and"
            Else
                SQL &= " DID=" & cboBabat.SelectedValue.ToString & " and"
            End If
        End If
        If chkType.Checked Then
            ' Index 3 and index 2 both carry the "BH" key and are split by sign: index 3 gives
            ' BHID rows with Amount<0, and index 2 gives BHID rows with Amount>0.
            If cboType.SelectedIndex = 3 Then
                SQL &= " " & cboType.SelectedValue.ToString & "ID is not null and Amount<0 and"
            Else
                If cboType.SelectedIndex = 2 Then
                    SQL &= " " & cboType.SelectedValue.ToString & "ID is not null and Amount>0 and"
                Else
                    SQL &= " " & cboType.SelectedValue.ToString & "ID is not null and"

                End If
            End If
        End If


        ' Removes the last four characters, the " and" (space included), left by the final clause.
        ' Example: "... IDate>='x' and" ends as "... IDate>='x'".
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        ' The date range text kept in dgv.Tag is reused in log entries and as the report's Filter
        ' value. cboDate.Tag keeps the chosen date mode for the report's Date value.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        cboDate.Tag = cboDate.Text
        btnRefresh_Click(sender, New EventArgs)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        ' Stops with the grid and totals untouched if loading fails. Otherwise the old rows and
        ' totals are replaced below.
        If Not LoadData(SQL, "Payments", ds, cnnAccounting, True) Then Exit Sub
        txtSum.Clear()
        txtMinus.Clear()
        txtTotal.Clear()
        ' Clearing the grid before inserting lets dgv_RowsAdded rebuild the totals from zero.
        dgv.Rows.Clear()
        Dim AccName As String = ""
        Dim sAmaliat As String = ""
        Dim chk As Boolean = False

        For Each dr As DataRow In ds.Tables("Payments").Rows

            chk = False
            ' The person filter is applied here, not in the SQL: one lookup per row checks whether
            ' the chosen person is linked to the row's SanadID in the table picked by DID.
            If chkPName.Checked Then

                Dim obj As Object = Nothing
                ' DID picks the table: -1, -2, -11 and -22 use InVoice, -6 Money, -7 Furniture, -5
                ' Credit and any positive value Hazineh. Any other DID leaves chk False, so with
                ' the person filter on such rows are always skipped.
                Select Case dr("DID")
                    Case Is = -1, -2, -11, -22
                        cmd = New SqlClient.SqlCommand("select PID from InVoice where PID=@PID and SanadID=@SanadID", cnnAccounting)
                        cmd.Parameters.AddWithValue("@PID", cboPName.SelectedValue)
                        cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                        obj = cmd.ExecuteScalar
                        If obj IsNot Nothing AndAlso obj IsNot DBNull.Value Then
                            chk = True
                        End If
                        cmd.Dispose()
                    Case -6 'حقوق
                        cmd = New SqlClient.SqlCommand("select PID from Money where PID=@PID and SanadID=@SanadID", cnnAccounting)
                        cmd.Parameters.AddWithValue("@PID", cboPName.SelectedValue)
                        cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                        obj = cmd.ExecuteScalar
                        If obj IsNot Nothing AndAlso obj IsNot DBNull.Value Then
                            chk = True
                        End If
                        cmd.Dispose()
                    Case -7
                        cmd = New SqlClient.SqlCommand("select PID from Furniture where PID=@PID and SanadID=@SanadID", cnnAccounting)
                        cmd.Parameters.AddWithValue("@PID", cboPName.SelectedValue)
                        cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                        obj = cmd.ExecuteScalar
                        If obj IsNot Nothing AndAlso obj IsNot DBNull.Value Then
                            chk = True
                        End If
                        cmd.Dispose()
                    Case -5 'اعتباري
                        cmd = New SqlClient.SqlCommand("select PID from Credit where PID=@PID and SanadID=@SanadID", cnnAccounting)
                        cmd.Parameters.AddWithValue("@PID", cboPName.SelectedValue)
                        cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                        obj = cmd.ExecuteScalar
                        If obj IsNot Nothing AndAlso obj IsNot DBNull.Value Then
                            chk = True
                        End If
                        cmd.Dispose()
                    Case Is > 0
                        cmd = New SqlClient.SqlCommand("select PID from Hazineh where PID=@PID and SanadID=@SanadID", cnnAccounting)
                        cmd.Parameters.AddWithValue("@PID", cboPName.SelectedValue)
                        cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                        obj = cmd.ExecuteScalar
                        If obj IsNot Nothing AndAlso obj IsNot DBNull.Value Then
                            chk = True
                        End If
                        cmd.Dispose()

                End Select



            End If

            If Not (chk) And (chkPName.Checked) Then Continue For
            AccName = "" : sAmaliat = ""
            ' Picks the label from the first ID column set, in this order: CH, BH, RRC, ORC, Cr,
            ' Dc. For CH, BH and Cr the sign of Amount picks between the two labels; if none is
            ' set the label stays empty.
            If dr("CHID") IsNot DBNull.Value Then
                If dr("Amount") < 0 Then
                    sAmaliat = "پرداخت نقدی"
                Else
                    sAmaliat = "دریافت نقدی"
                End If
            Else
                If dr("BHID") IsNot DBNull.Value Then
                    If dr("Amount") < 0 Then
                        sAmaliat = "کشیدن چک"
                    Else
                        sAmaliat = "دریافت فیش"
                    End If
                Else
                    If dr("RRCID") IsNot DBNull.Value Then
                        sAmaliat = "دریافت چک"
                    Else
                        If dr("ORCID") IsNot DBNull.Value Then
                            sAmaliat = "خرج چک"
                        Else
                            If dr("CrID") IsNot DBNull.Value Then
                                ' For credit rows the account name comes from the row's own PID,
                                ' but the DID switch below can overwrite it.
                                cmd = New SqlClient.SqlCommand("select PName from Persons where ID=@ID", cnnAccounting)
                                cmd.Parameters.AddWithValue("@ID", dr("PID"))
                                AccName = cmd.ExecuteScalar
                                cmd.Dispose()
                                If dr("Amount") < 0 Then
                                    sAmaliat = "پرداخت اعتباری"
                                Else
                                    sAmaliat = "دریافت اعتباری"
                                End If
                            Else
                                If dr("DcID") IsNot DBNull.Value Then
                                    sAmaliat = "تخفیف"
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Builds the account name from the same DID-to-table mapping. For InVoice, Furniture
            ' and Hazineh, the linked person's name is followed by that table's own PName for the
            ' same SanadID.
            Select Case dr("DID")

                Case Is = -1, -2, -11, -22
                    cmd = New SqlClient.SqlCommand("select PName from Persons where ID in" & "(select PID from InVoice where SanadID=@SanadID)", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                    AccName = cmd.ExecuteScalar
                    cmd.Dispose()
                    cmd = New SqlClient.SqlCommand("select PName from InVoice where SanadID=@SanadID", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                    AccName += cmd.ExecuteScalar
                    cmd.Dispose()
                Case -6 'حقوق
                    cmd = New SqlClient.SqlCommand("select PName from Persons where ID in" & "(select PID from Money where SanadID=@SanadID)", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                    AccName = cmd.ExecuteScalar
                    cmd.Dispose()
                Case -7
                    cmd = New SqlClient.SqlCommand("select PName from Persons where ID in" & "(select PID from Furniture where SanadID=@SanadID)", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                    AccName = cmd.ExecuteScalar
                    cmd.Dispose()
                    cmd = New SqlClient.SqlCommand("select PName from Furniture where SanadID=@SanadID", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                    AccName += cmd.ExecuteScalar
                    cmd.Dispose()
                Case -5 'اعتباري
                    cmd = New SqlClient.SqlCommand("select PName from Persons where ID in" & "(select PID from Credit where SanadID=@SanadID)", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                    AccName = cmd.ExecuteScalar
                    cmd.Dispose()
                Case Is > 0
                    cmd = New SqlClient.SqlCommand("select PName from Persons where ID in" & "(select PID from Hazineh where SanadID=@SanadID)", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                    AccName = cmd.ExecuteScalar
                    cmd.Dispose()
                    cmd = New SqlClient.SqlCommand("select PName from Hazineh where SanadID=@SanadID", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", dr("SanadID"))
                    AccName += cmd.ExecuteScalar
                    cmd.Dispose()
            End Select

            ' cboBabat doubles as a lookup from DID to display text, so each row changes its
            ' selection; positive DIDs are shown as the entry with value 3.
            cboBabat.SelectedValue = dr("DID")
            If dr("DID") > 0 Then cboBabat.SelectedValue = 3
            ' Appends at the end with a 1-based row number. The name cell joins the view's PName
            ' with AccName, and the insert fires dgv_RowsAdded.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, sAmaliat, dr("SanadID"), dr("IDate"), dr("RDate"), dr("Amount"), dr("PName") & AccName, cboBabat.Text, dr("Description"))
        Next
        InsertToLog("مشاهده ی کلیه ی دریافت ها و پرداخت ها " + dgv.Tag, 23)
        ' Hiding the filter box unlocks the bottom panel and toolstrip again through
        ' gbxFilter_VisibleChanged.
        gbxFilter.Visible = False
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        Dim BackupPath As New SqlClient.SqlConnectionStringBuilder(GetConnString("FarsCS"))
        ' The reports folder comes from the attached database file in the "FarsCS" connection
        ' string. Five characters are cut from its directory and "\Reports" is appended:
        ' "C:\App\Data" becomes "C:\App", then "C:\App\Reports".
        Dim ReportsPath As String = IO.Path.GetDirectoryName(BackupPath.AttachDBFilename)
        ReportsPath = ReportsPath.Substring(0, ReportsPath.Length - 5)
        ' Each "name|type" pair lines up, in order, with the values added per row below.
        PrintTable(ds, "pys", {"Amaliat|String", "SanadID|Int64", "IDate|String", "RDate|String", "Amount|String", "PName|String", "Babat|String", "Description|String"})

        ' Both menu items share this handler; the sender decides whether all visible rows or only
        ' visible selected rows are printed.
        If sender Is mnuAllRows Then
            For Each dr As DataGridViewRow In dgv.Rows
                If dr.Visible Then
                    ' The amount is stripped of commas and formatted again with grouping, so the
                    ' report gets a consistent text form whatever the cell held.
                    ds.Tables("pys").Rows.Add(dr.Cells("Amaliat").Value.ToString, dr.Cells("SanadID").Value.ToString.Replace(",", ""), dr.Cells("IDate").Value, dr.Cells("RDate").Value.ToString, Format(Val(dr.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), dr.Cells("PName").Value, dr.Cells("Babat").Value, dr.Cells("Description").Value)
                End If
            Next
            ' Report values are passed as one "&"-joined key=value string; Sum, Minus and Total
            ' come from the on-screen boxes built by dgv_RowsAdded.
            frmCReporting.Reporting(ReportsPath & "\Reports", "pys", ds.Tables("pys"), ("Date=" + cboDate.Tag + ":&IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag) + "&Sum=" + txtSum.Text + "&Minus=" + txtMinus.Text + "&Total=" + txtTotal.Text)
        Else
            ' txtTotal.Tag serves as the accumulator for the selected rows. Only Total reflects
            ' the selection; Sum and Minus still cover the whole grid. Example: selected 1,000 and
            ' -300 print Total 700.
            txtTotal.Tag = 0
            For Each dr As DataGridViewRow In dgv.Rows
                If dr.Visible Then
                    If dr.Selected Then
                        ds.Tables("pys").Rows.Add(dr.Cells("Amaliat").Value.ToString, dr.Cells("SanadID").Value.ToString.Replace(",", ""), dr.Cells("IDate").Value, dr.Cells("RDate").Value.ToString, Format(Val(dr.Cells("Amount").Value.ToString.Replace(",", "")), "###,0.####"), dr.Cells("PName").Value, dr.Cells("Babat").Value, dr.Cells("Description").Value)
                        txtTotal.Tag += Val(dr.Cells("Amount").Value.ToString.Replace(",", ""))
                    End If
                End If
            Next
            frmCReporting.Reporting(ReportsPath & "\Reports", "pys", ds.Tables("pys"), ("Date=" + cboDate.Tag + ":&IDate=" + frmMain.lblNow.Text + "&Filter=" + dgv.Tag) + "&Sum=" + txtSum.Text + "&Minus=" + txtMinus.Text + "&Total=" + Format(txtTotal.Tag, "###,0.####"))
        End If
        InsertToLog("چاپ  کلیه ی دریافت ها و پرداخت ها " + dgv.Tag, 23)
    End Sub

    Private Sub mskFDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskTDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskFDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskTDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboFactot_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboBabat.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub chkPtName_CheckedChanged(sender As Object, e As EventArgs) Handles chkType.CheckedChanged
        ' Unticking resets the type to index 0 and disables cboDate. Disabling fires
        ' cboDate_EnabledChanged, which puts the date mode back to index 0.
        cboType.Enabled = sender.Checked
        If Not sender.Checked Then
            cboType.SelectedIndex = 0
            cboDate.Enabled = sender.Checked
        End If

    End Sub

    Private Sub chkPName_CheckedChanged(sender As Object, e As EventArgs) Handles chkPName.CheckedChanged
        cboPName.Enabled = sender.Checked
    End Sub

    Private Sub cboPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboType.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkType.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkGName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkBabat.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboType.SelectedIndexChanged
        ' Odd indexes (1, 3 and 5) allow the RDate/IDate choice; even ones disable it, which also
        ' resets it to index 0.
        If (cboType.SelectedIndex Mod 2) <> 0 Then
            cboDate.Enabled = True
        Else
            cboDate.Enabled = False
        End If
    End Sub

    Private Sub cboDate_EnabledChanged(sender As Object, e As EventArgs) Handles cboDate.EnabledChanged
        ' Guarded by Me.Created so the resets that fire while the form is still being built do not
        ' touch the selection; MeIni sets index 0 itself.
        If Me.Created AndAlso Not sender.Enabled Then sender.SelectedIndex = 0
    End Sub
End Class
