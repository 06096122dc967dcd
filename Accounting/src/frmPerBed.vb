' Lists persons whose summed amount in Sanad rows joined to Credit rows is positive, with a filter
' panel that narrows the list by active state, name, group and amount. MeIni binds the person and
' group lookup lists and shows the form. btnOK builds the query text into the shared SQL field,
' and btnRefresh runs it: it loads Persons into ds, runs one sum query per person, applies the
' chosen amount filter and appends grid rows. dgv_RowsAdded keeps txtBed as the running total.
' btnRefresh only reuses the text btnOK last built, so OK must run first. The print and SMS menus
' copy grid rows into new tables for the report and the message form.
Option Compare Text
Imports System.Data.SqlClient

Friend Class frmPerBed

    ''' <summary>
    ''' SQL is written by btnOK and read by btnRefresh. ds holds the "PName" and "PGroups" lookup
    ''' tables, the "Persons" query result and the "prs" print table. cmd is recreated for each
    ''' per-person sum query.
    ''' </summary>
    Dim SQL As String, ds As New DataSet, cmd As SqlCommand

    ''' <summary>
    ''' Binds both filter lists from ds, resets the filter panel and enables SMS sending when a flag
    ''' allows it, then shows the form as an MDI child.
    ''' </summary>
    Friend Sub MeIni()

        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        ' Both lists bind to their tables with plain member names (Mono throws on "table.column" members when a value is set).
        ' If a load fails the method exits before Show, and the form stays hidden.
        If Not LoadData("select PName,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        ' The table is named "PName", the same as its display column, so later code must look it
        ' up by that name and not as "Persons".
        cboPName.DataSource = ds.Tables("PName")
        cboPName.DisplayMember = "PName"
        cboPName.ValueMember = "ID"
        ' Binding a DataSource selects the first row, so the index is set back to -1 and the
        ' filter starts with no person chosen.
        cboPName.SelectedIndex = -1

        If Not LoadData("select PGName,ID from PGroups order by PGName", "PGroups", ds, cnnAccounting, True) Then Exit Sub
        cboPGName.DataSource = ds.Tables("PGroups")
        cboPGName.DisplayMember = "PGName"
        cboPGName.ValueMember = "ID"
        cboPGName.SelectedIndex = -1

        ' ctrl is an untyped Object, so SelectedIndex and Text are reached by late binding. This
        ' also resets cboEqual. Clearing Text removes any typed text that does not match a list
        ' item.
        For Each ctrl In gbxFilter.Controls
            If TypeOf ctrl Is ComboBox Then
                ctrl.SelectedIndex = -1
                ctrl.Text = ""
            End If
        Next
        ' Takes the fifteenth character of strV, padded with "0" to 20 characters, and converts it
        ' to Boolean. A strV shorter than 15 characters reads "0", which is False, so the button
        ' stays in its designer state.
        If strV.PadRight(20, "0").Substring(14, 1) Then btnSendSms.Enabled = True
        dgv.Font = New Font(Font.Name, 10, FontStyle.Regular)
        Show()
    End Sub

    ''' <summary>
    ''' Calls the same settings helpers as MeIni, with the flag True instead of False, and then
    ''' releases the shared DataSet.
    ''' </summary>
    Private Sub frmPerBed_FormClosed(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgvPersons_CellDoubleClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A double-click on the header row gives RowIndex -1 and is ignored. Any other row opens
        ' the history through the button handler.
        If e.RowIndex < 0 Then Exit Sub
        btnPHistory.PerformClick()
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain.mnuPInsert.PerformClick()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtFax_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtFName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtHAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtHTel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtMTel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtSAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtSTel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtHAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtHTel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtMTel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtSAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtSTel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboGroupName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Editing needs a selected row. The edit form is passed this form and the Update action.
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        frmPInsert.MeIni(Me, Enums.TriAction.Update, 0)
    End Sub

    Private Sub txtCredit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtCredit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub txtCredit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatCur(sender, False, False)
    End Sub

    Private Sub btnPHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPHistory.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        ' If the history form already exists, it is only brought to the front and not reloaded, so
        ' it keeps showing the person it was opened with.
        If Not frmPHistory.Created Then frmPHistory.MeIni(dgv.SelectedRows(0).Cells("Code").Value)
        frmPHistory.BringToFront()
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        ' F3 in the grid opens the search form, the same as the Search button.
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The text always ends in "where". Each condition below appends " ... and", and the
        ' dangling parts are trimmed at the end.
        SQL = "select Persons.*,PGroups.PGName FROM Persons LEFT OUTER JOIN PGroups ON Persons.PGID = " & _
        "PGroups.ID where"

        ' Unchecking Active leaves only inactive rows (Active=0). Otherwise, unchecking InActive
        ' leaves only active rows. With both checked, no condition is added. The checkbox handlers
        ' never let both be unchecked.
        If Not chkActive.Checked Then SQL &= " Active=0 and" _
        Else If Not chkInActive.Checked Then SQL &= " Active=1 and"
        ' The Else belongs to the inner If. A picked list item gives a SelectedValue and an exact
        ' ID match. Text typed without a matching item gives Nothing and a LIKE match with quotes
        ' doubled, so ab'c becomes N'%ab''c%'.
        If chkPName.Checked Then If cboPName.SelectedValue Is Nothing Then SQL &= " Persons.PName like N'%" _
        & cboPName.Text.Trim.Replace("'", "''") & "%' and" Else SQL &= " Persons.ID = " & _
        cboPName.SelectedValue.ToString & " and"
        ' The group ID goes through Val, so the text appended is always numeric.
        If chkPGName.Checked Then SQL &= " PGID=" & Val( _
        cboPGName.SelectedValue).ToString & " and"
        ' Removing 4 characters drops the trailing " and". For example, "... where Active=1 and"
        ' becomes "... where Active=1".
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        ' With no condition at all, the 6 characters " where" are removed, so every person in the
        ' join is loaded.
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
        SQL &= " ORDER BY Persons.ID "
        btnRefresh_Click(sender, New System.EventArgs)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The result replaces table "Persons" in ds. If the load fails, the grid and total are
        ' left unchanged.
        If Not LoadData(SQL, "Persons", ds, cnnAccounting, True) Then Exit Sub
        MouseWait()
        ' The person ID is appended to this text for each row, so one query is run per listed
        ' person.
        Const strSQL = "select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where Credit.PID="
        Dim Bed As Double
        ' txtBed must be cleared before the rows are cleared, because dgv_RowsAdded adds each new
        ' row's amount onto its current value.
        txtBed.Clear()
        dgv.Rows.Clear()
        For Each RowP As DataRow In ds.Tables("Persons").Rows
            cmd = New SqlCommand(strSQL & RowP("ID").ToString, cnnAccounting)
            ' With no matching Credit rows, SUM returns DBNull, ToString gives an empty string and
            ' Val gives 0, so that person fails the Bed > 0 test.
            Bed = Val(cmd.ExecuteScalar.ToString)
            cmd.Dispose()
            If Bed > 0 Then
                ' Only one amount filter applies, tested in this order: from-to, equal-to, credit
                ' limit, then none. The checkbox handlers keep the three options mutually
                ' exclusive.
                If chkFromTo.Checked Then
                    ' Both bounds are inclusive. Commas are stripped because Val stops at the
                    ' first comma: Val("1,200") is 1. An empty box gives 0. In every insert, the
                    ' position RowCount appends the row, RowCount+1 is its row number, and Val(0)
                    ' fills the Bes column. In the caption, + binds tighter than &, so FiCode 2
                    ' gives the fixed prefix followed by 3.
                    If Bed >= Val(txtFrom.Text.Replace(",", "")) AndAlso Bed <= Val( _
                    txtTo.Text.Replace(",", "")) Then dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, RowP("Code"), _
                    RowP("Caption"), RowP("PName"), RowP("NickName"), Bed, Val(0), RowP("CompanyName"), _
                    RowP("BusinessTitle"), RowP("EconomicCode"), RowP("PostalCode"), RowP("NationalCode"), _
                    RowP("AccountNo"), RowP("ShabaNo"), RowP("ATMCardNo"), RowP("HTel"), RowP("STel"), _
                    RowP("MTel"), RowP("Fax"), RowP("HAddress"), RowP("SAddress"), RowP("Credit"), _
                    RowP("Description"), RowP("PGName").ToString, "فی فروش" & RowP("FiCode") + 1, _
                    RowP("MtPercent"), RowP("Active"), RowP("BirthDate"), RowP("ID"))
                ElseIf chkEqualTo.Checked Then
                    ' cboEqual index 0 keeps amounts at or above txtEqual. Any other index keeps
                    ' amounts at or below it.
                    If cboEqual.SelectedIndex = 0 Then 'bishtar
                        If Bed >= Val(txtEqual.Text.Replace(",", "")) Then dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, RowP("Code"), _
                        RowP("Caption"), RowP("PName"), RowP("NickName"), Bed, Val(0), RowP("CompanyName"), _
                        RowP("BusinessTitle"), RowP("EconomicCode"), RowP("PostalCode"), RowP("NationalCode"), _
                        RowP("AccountNo"), RowP("ShabaNo"), RowP("ATMCardNo"), RowP("HTel"), RowP("STel"), _
                        RowP("MTel"), RowP("Fax"), RowP("HAddress"), RowP("SAddress"), RowP("Credit"), _
                        RowP("Description"), RowP("PGName").ToString, "فی فروش" & RowP("FiCode") + 1, _
                        RowP("MtPercent"), RowP("Active"), RowP("BirthDate"), RowP("ID"))
                    Else 'kamtar
                        If Bed <= Val(txtEqual.Text.Replace(",", "")) Then dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, RowP("Code"), _
                        RowP("Caption"), RowP("PName"), RowP("NickName"), Bed, Val(0), RowP("CompanyName"), _
                        RowP("BusinessTitle"), RowP("EconomicCode"), RowP("PostalCode"), RowP("NationalCode"), _
                        RowP("AccountNo"), RowP("ShabaNo"), RowP("ATMCardNo"), RowP("HTel"), RowP("STel"), _
                        RowP("MTel"), RowP("Fax"), RowP("HAddress"), RowP("SAddress"), RowP("Credit"), _
                        RowP("Description"), RowP("PGName").ToString, "فی فروش" & RowP("FiCode") + 1, _
                        RowP("MtPercent"), RowP("Active"), RowP("BirthDate"), RowP("ID"))
                    End If
                ElseIf chkCredit.Checked Then
                    ' Compares the total with the person's own Credit column, keeping those who
                    ' have reached or passed it.
                    If Bed >= RowP("Credit") Then dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, RowP("Code"), _
                    RowP("Caption"), RowP("PName"), RowP("NickName"), Bed, Val(0), RowP("CompanyName"), _
                    RowP("BusinessTitle"), RowP("EconomicCode"), RowP("PostalCode"), RowP("NationalCode"), _
                    RowP("AccountNo"), RowP("ShabaNo"), RowP("ATMCardNo"), RowP("HTel"), RowP("STel"), _
                    RowP("MTel"), RowP("Fax"), RowP("HAddress"), RowP("SAddress"), RowP("Credit"), _
                    RowP("Description"), RowP("PGName").ToString, "فی فروش" & RowP("FiCode") + 1, _
                    RowP("MtPercent"), RowP("Active"), RowP("BirthDate"), RowP("ID"))
                Else
                    ' Without an amount filter, every person with a positive total is listed.
                    dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, RowP("Code"), RowP("Caption"), _
                    RowP("PName"), RowP("NickName"), Bed, Val(0), RowP("CompanyName"), _
                    RowP("BusinessTitle"), RowP("EconomicCode"), RowP("PostalCode"), RowP("NationalCode"), _
                    RowP("AccountNo"), RowP("ShabaNo"), RowP("ATMCardNo"), RowP("HTel"), RowP("STel"), _
                    RowP("MTel"), RowP("Fax"), RowP("HAddress"), RowP("SAddress"), RowP("Credit"), _
                    RowP("Description"), RowP("PGName").ToString, "فی فروش" & RowP("FiCode") + 1, _
                    RowP("MtPercent"), RowP("Active"), RowP("BirthDate"), RowP("ID"))
                End If
            End If
        Next
        ' The log text combines the form caption with the grid's Tag.
        InsertToLog("مشاهده ی  گزارش " + Text + " " + dgv.Tag, 23)
        MouseUnWait()
        ' Hiding the filter panel through Cancel also re-enables the toolbar and bottom panel in
        ' gbxFilter_VisibleChanged.
        btnCancel.PerformClick()
    End Sub

    Private Sub chkPName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkPName.CheckedChanged
        ' Not on a Boolean yields an Integer here. Checking the box gives Not True = 0, which
        ' selects the first person. Unchecking gives Not False = -1, which clears the selection.
        ' Checking the name filter turns off the group filter, so at most one of the two applies.
        cboPName.Enabled = sender.Checked
        If cboPName.Items.Count > 0 Then cboPName.SelectedIndex = Not sender.Checked
        If sender.Checked Then chkPGName.Checked = False
    End Sub

    Private Sub chkCredit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        txtFrom.Enabled = sender.Checked
        txtTo.Enabled = sender.Checked
    End Sub

    Private Sub chkPGName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkPGName.CheckedChanged
        ' Works the same way as chkPName_CheckedChanged: checking selects the first group and
        ' turns off the name filter.
        cboPGName.Enabled = sender.Checked
        If cboPGName.Items.Count > 0 Then cboPGName.SelectedIndex = Not sender.Checked
        If sender.Checked Then chkPName.Checked = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub txtFCredit_GotFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtFrom.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtFCredit_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrom.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFMtPercent_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtFMtPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtFCredit_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtFrom.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub txtTCredit_GotFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtTo.GotFocus, txtEqual.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtTCredit_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTo.KeyPress, txtEqual.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtTMtPercent_GotFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtTMtPercent_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtTCredit_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtTo.TextChanged, txtEqual.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter panel is open, the rest of the form is locked, and Escape hides the
        ' panel instead of closing the form.
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Center(sender, sender.Parent)
            Me.CancelButton = btnCancel
        Else
            Me.CancelButton = btnClose
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' Column specs are given as name|type pairs for the "prs" table that the loops below fill.
        PrintTable(ds, "prs", "Code|Int64", "Caption|String", "PName|String", "Bed|String", "Bes|String", "HTel|String", "STel|String", "MTel|String", "Fax|String", "HAddress|String", "SAddress|String", "Credit|String", "Description|String", "PGName|String")
        If sender Is mnuAllRows Then
            For Each Row As DataGridViewRow In dgv.Rows
                ' Only visible rows are printed. Commas are stripped before Val, and amounts are
                ' reformatted with "###,0.####", so 1234567.5 prints as "1,234,567.5".
                If Row.Visible Then ds.Tables("prs").Rows.Add(Row.Cells("Code").Value.ToString.Replace(",", ""), Row.Cells("Caption").Value.ToString, Row.Cells("PName").Value, Format(Val(Row.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(Row.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"), Row.Cells("HTel").Value, Row.Cells("STel").Value, Row.Cells("MTel").Value, Row.Cells("Fax").Value, Row.Cells("HAddress").Value, Row.Cells("SAddress").Value, Format(Val(Row.Cells("Credit").Value.ToString.Replace(",", "")), "###,0.####"), Row.Cells("Description").Value, Row.Cells("PGName").Value)
            Next
        Else
            For Each Row As DataGridViewRow In dgv.Rows
                ' The same copy as above, limited to rows that are both visible and selected.
                If Row.Visible AndAlso Row.Selected Then ds.Tables("prs").Rows.Add(Row.Cells("Code").Value.ToString.Replace(",", ""), Row.Cells("Caption").Value.ToString, Row.Cells("PName").Value, Format(Val(Row.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(Row.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"), Row.Cells("HTel").Value, Row.Cells("STel").Value, Row.Cells("MTel").Value, Row.Cells("Fax").Value, Row.Cells("HAddress").Value, Row.Cells("SAddress").Value, Format(Val(Row.Cells("Credit").Value.ToString.Replace(",", "")), "###,0.####"), Row.Cells("Description").Value, Row.Cells("PGName").Value)
            Next
        End If
        ' The report folder comes from the directory of the database file in the "FarsCS"
        ' connection string.
        Dim constr As New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim path = IO.Path.GetDirectoryName(constr.AttachDBFilename)
        ' The last 5 characters are removed and "\Reports" is added, so "D:\Acc\Data" becomes
        ' "D:\Acc\Reports". This only works when the last folder name has exactly four characters.
        path = path.Substring(0, path.Length - 5)
        ' Report parameters are passed as key=value pairs joined by &: the total, the filter Tag
        ' and the current date label.
        frmCReporting.Reporting(path & "\Reports", "prs", ds.Tables("prs"), "Bed=" & txtBed.Text & "&Filter=" & dgv.Tag & "&IDate=" & frmMain.lblNow.Text)
        InsertToLog("چاپ گزارش " + Text + " " + dgv.Tag, 23)
    End Sub

    Private Sub txtSum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBed.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' The running total is the current text with commas removed plus the new row's Bed cell.
        ' For example, "1,500" plus 250 gives 1750, which is then reformatted by
        ' txtSum_TextChanged.
        txtBed.Text = Val(txtBed.Text.Replace(",", "")) + Val( _
        dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", ""))
        ' Each appended row is selected as it is added.
        SelRow(dgv, e.RowIndex)
    End Sub

    Private Sub btnEqInset_Click(sender As Object, e As EventArgs) Handles btnEqInset.Click
        ' The Tag is set before MeIni so the form starts in insert mode. With no selected row, the
        ' code passed is 0.
        frmEqInsert.Tag = "Insert"
        If dgv.SelectedRows.Count < 1 Then frmEqInsert.MeIni(0) Else frmEqInsert.MeIni(dgv.SelectedRows(0).Cells("Code").Value)
    End Sub

    Private Sub chkActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkActive.CheckedChanged
        ' Unchecking either state box checks the other, so the query in btnOK never excludes both
        ' active and inactive persons.
        If Not sender.Checked Then Me.chkInActive.Checked = True
    End Sub

    Private Sub chkInActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkInActive.CheckedChanged
        If Not sender.Checked Then Me.chkActive.Checked = True
    End Sub

    Private Sub cboPName_GotFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cboPName.GotFocus
        Sel(sender)
    End Sub

    Private Sub cboPName_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_LostFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cboPName.LostFocus
        sender.Text = sender.Text.Trim
    End Sub

    Private Sub cboDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub cboDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPGName_GotFocus(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cboPGName.GotFocus, cboEqual.GotFocus
        Sel(sender)
    End Sub

    Private Sub cboPGName_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPGName.KeyPress, cboEqual.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkActive_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles chkActive.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkBed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkBedBes_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If sender.Checked Then FocusNextControl(sender.Parent, sender, e) Else If Asc(e.KeyChar) = 13 Then _
        chkPName.Focus()
    End Sub

    Private Sub chkBes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkCredit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkInActive_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkInActive.KeyPress
        ' Only Enter is handled here: it moves focus to the from-to filter, and other keys are
        ' left as they are.
        If Asc(e.KeyChar) = 13 Then chkFromTo.Focus()
    End Sub

    Private Sub chkMtPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles chkPGName.KeyPress, chkCredit.KeyPress, chkEqualTo.KeyPress, chkFromTo.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub chkPName_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_GotFocus1(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtDescription_KeyPress1(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskIDate_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskIDate_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Asc(e.KeyChar) = 13 Then chkPName.Focus()
    End Sub

    Private Sub chkFromTo_CheckedChanged(sender As Object, e As EventArgs) Handles chkFromTo.CheckedChanged
        ' Checking from-to enables its two bounds and clears the other amount filters. Unchecking
        ' it clears both boxes, so stale bounds are not kept.
        txtFrom.Enabled = sender.Checked
        txtTo.Enabled = sender.Checked
        If sender.Checked Then
            chkEqualTo.Checked = False : chkCredit.Checked = False
        Else
            txtFrom.Clear() : txtTo.Clear()
        End If
    End Sub

    Private Sub chkEqualTo_CheckedChanged(sender As Object, e As EventArgs) Handles chkEqualTo.CheckedChanged
        cboEqual.Enabled = sender.Checked
        txtEqual.Enabled = sender.Checked
        ' Uses the same Not trick: checking selects index 0, the at-or-above comparison, and
        ' unchecking clears the selection.
        cboEqual.SelectedIndex = Not sender.Checked
        If sender.Checked Then
            chkFromTo.Checked = False : chkCredit.Checked = False
        Else
            txtEqual.Clear()
        End If
    End Sub

    Private Sub chkCredit_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkCredit.CheckedChanged
        ' Both statements after the colon belong to the If, so checking the credit filter turns
        ' off the other two amount filters.
        If sender.Checked Then chkEqualTo.Checked = False : chkFromTo.Checked = False
    End Sub

    Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
        ' Row numbers are written when rows are inserted, so Radif is run on the grid after every
        ' sort.
        Radif(dgv, False)
    End Sub

    Private Sub btnSMS_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub mnuSmsAll_Click(sender As Object, e As EventArgs) Handles mnuSmsAll.Click, mnuSmsSelected.Click
        ' Builds a two-column table of mobile number and formatted amount for the SMS form.
        Dim dt As New DataTable()
        dt.Columns.Add("No", GetType(String))
        dt.Columns.Add("Bed", GetType(String))
        If sender Is mnuSmsAll Then
            ' Unlike printing, "all" here also takes hidden rows. Rows with a blank mobile number
            ' are skipped.
            For Each r As DataGridViewRow In dgv.Rows
                If Not String.IsNullOrWhiteSpace(Convert.ToString(r.Cells("MTel").Value)) Then dt.Rows.Add(r.Cells("MTel").Value, Format(r.Cells("Bed").Value, "###,0.####"))
            Next
        Else
            For Each r As DataGridViewRow In dgv.SelectedRows
                If Not String.IsNullOrWhiteSpace(Convert.ToString(r.Cells("MTel").Value)) Then dt.Rows.Add(r.Cells("MTel").Value, Format(r.Cells("Bed").Value, "###,0.####"))
            Next
        End If
        ' With no numbers to send, the SMS form is never opened.
        If dt.Rows.Count < 1 Then Exit Sub
        ' The dialog is modal, and Using disposes it as soon as it closes.
        Using frm As New frmSydevioSms(dt, 0)
            frm.ShowDialog()

        End Using
    End Sub
End Class
