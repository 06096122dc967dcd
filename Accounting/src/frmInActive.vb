' Lists goods that had no matching movement in a chosen date range, optionally with their stock
' quantity up to the end date, and prints and logs the result. The filter's OK button builds a
' query into the shared SQL field. The refresh handler runs that query into the shared DataSet and
' fills the grid one row at a time, while the RowsAdded handler keeps a running quantity total.
' Printing copies grid rows into a report table in the same DataSet and passes it to the reporting
' form along with the date, the total and the grid's filter text.
Option Compare Text
Imports System.Data.SqlClient
Imports System.IO

Public Class frmInActive
    ''' <summary>
    ''' Holds the last query built by btnOK_Click; btnRefresh_Click re-runs it, so Refresh only has
    ''' a query to run after OK has built one.
    ''' </summary>
    Dim SQL As String
    Dim i As Integer = 0
    ''' <summary>
    ''' Shared by the loaded "InActive" table and the "ina" and "gcd" print tables, and disposed
    ''' when the form closes.
    ''' </summary>
    Dim ds As New DataSet
    Dim cmd As SqlCommand
    ''' <summary>
    ''' Sets up the form as an MDI child, sets both dates to the main form's current date, applies
    ''' the registry font and shows the form with the filter box open.
    ''' </summary>
    Friend Sub MeIni()
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        gbxFilter.Visible = True
        Dim fs = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        dgv.Font = New Font(Font.Name, GetRegistryValue("Settings", "FontSize", Font.Size), fs)
        Me.Show()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmInActive_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Repeats the setup calls from MeIni, but with True instead of False.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub
    Private Sub txtSumTedad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, False)
    End Sub
    Private Sub dgvGHistory_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub
    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then btnSearch.PerformClick()
    End Sub
    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(sender, e.RowIndex)
        ' Rows are inserted one by one, so this adds each new row's Quantity to the total, which
        ' btnRefresh_Click clears first; commas are stripped before Val, e.g. "1,200" plus a row
        ' of 30 gives 1230.
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Quantity").Value.ToString.Replace(",", ""))
    End Sub
    Private Sub gbxFilter_VisibleChanged(sender As Object, e As EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is open, the toolbar and bottom panel are disabled, and Esc cancels
        ' the filter instead of closing the form.
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then Me.CancelButton = btnCancel Else Me.CancelButton = btnClose
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub
    Private Sub btnFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub

        ' Selects goods whose ID has no vewIVHistory row with DID=-2 and Main=1 between the two
        ' dates, both ends included.
        SQL = "select ID,Code,GName,SID from Good where ID not in(SELECT GID from vewIVHistory WHERE DID=-2 and Main=1 and IDate<='" & mskTDate.SelectedDate & "'and IDate>='" & mskFDate.SelectedDate & "') and"
        ' The string always ends in "and", so the last four characters (" and") are removed and
        ' the query ends at the closing parenthesis.
        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        btnRefresh_Click(sender, New System.EventArgs)
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' If LoadData reports failure, the handler exits and the grid and total keep their
        ' previous contents.
        If Not LoadData(SQL, "InActive", ds, cnnAccounting, True) Then Exit Sub
        txtSum.Clear()

        dgv.Rows.Clear()
        For Each row As DataRow In ds.Tables("InActive").Rows
            ' Only goods with a positive SID get the stock query when the checkbox is ticked;
            ' every other row gets a quantity of 0.
            If chkQuantity.Checked AndAlso Val(row("SID").ToString) > 0 Then
                cmd = New SqlCommand("select sum(Tedad) from vewIVHistory where SID>0 and Main=1 and GID=@GID and IDate<=@TDate", cnnAccounting)
                cmd.Parameters.AddWithValue("@GID", row("ID"))
                cmd.Parameters.AddWithValue("@TDate", mskTDate.SelectedDate)
                ' The second argument is the row's sequence number, so the rows are numbered 1, 2,
                ' 3 in the order they load.
                dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, row("Code"), row("GName"), Val(cmd.ExecuteScalar.ToString))
            Else
                dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, row("Code"), row("GName"), Val(0))
            End If
        Next
        ' Describes the date range and whether stock was computed; the same text is logged here
        ' and later sent to the report as Filter.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate & " - " & If(chkQuantity.Checked, "محاسبه موجودی در تاریخ " & mskTDate.SelectedDate, "موجودی کالاها محاسبه نشده است")
        gbxFilter.Visible = False
        ' Each load is logged with the form title, the date range and whether stock was computed.
        InsertToLog("مشاهده ی " + Me.Text + " " + dgv.Tag, 23)
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        ' Rebuilds the "ina" print table in ds from these name|type specs before rows are added to
        ' it.
        PrintTable(ds, "ina", {"Code|Int64", "GName|String", "Quantity|String"})
        ' Which menu item raised the event decides whether all visible rows or only the visible
        ' and selected rows are printed.
        If sender Is mnuAllRows Then
            For Each row As DataGridViewRow In dgv.Rows
                ' Commas are removed from Code to fit its Int64 column, and Quantity is
                ' reformatted, e.g. 1234.5 becomes "1,234.5".
                If row.Visible Then ds.Tables("ina").Rows.Add(row.Cells("Code").Value.ToString.Replace(",", ""), row.Cells("GName").Value.ToString, Format(Val(row.Cells("Quantity").Value.ToString.Replace(",", "")), "###,0.####"))
            Next
        Else
            txtSum.Tag = 0
            For Each row As DataGridViewRow In dgv.Rows
                If row.Visible AndAlso row.Selected Then ds.Tables("ina").Rows.Add(row.Cells("Code").Value.ToString.Replace(",", ""), row.Cells("GName").Value.ToString, Format(Val(row.Cells("Quantity").Value.ToString.Replace(",", "")), "###,0.####"))
            Next
        End If
        Dim s = New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim st = Path.GetDirectoryName(s.AttachDBFilename)
        ' Drops the last five characters of the database file's folder before "\Reports" is
        ' appended, e.g. C:\X\Data becomes C:\X and reports load from C:\X\Reports.
        st = st.Substring(0, st.Length - 5)
        ' The report gets today's date, the formatted total and the grid's filter description as
        ' one query-style parameter string.
        frmCReporting.Reporting(st & "\Reports", "ina", ds.Tables("ina"), "IDate=" & frmMain.lblNow.Text & "&Sum=" & txtSum.Text & "&Filter=" & CStr(dgv.Tag))
        InsertToLog("چاپ " + Me.Text + " " + dgv.Tag, 23)
    End Sub
    Private Sub mskFDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskTDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskFDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFDate.KeyPress
        ' Each of these KeyPress handlers passes the control's own parent as the container in
        ' which FocusNextControl moves on.
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskTDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Opens the search form bound to this form and its grid; pressing F3 in the grid triggers
        ' the same search.
        frmSearch.MeIni(Me, dgv)
    End Sub
    Private Sub cboPtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkIn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkOutM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkPName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkPtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub btnGCPrint_Click(sender As Object, e As EventArgs) Handles btnGCPrint.Click
        ' Needs at least one selected row, and prints only the first one.
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        PrintTable(ds, "gcd", {"GName|String", "PName|String", "Tel|String", "Address|String"})
        ' Takes the name, person, combined phone numbers and address from the grid cells of the
        ' selected row.
        ds.Tables("gcd").Rows.Add(dgv.SelectedRows(0).Cells("GName").Value.ToString, dgv.SelectedRows(0).Cells("PName").Value.ToString, dgv.SelectedRows(0).Cells("STel").Value.ToString & " همراه:" & dgv.SelectedRows(0).Cells("MTel").Value.ToString, dgv.SelectedRows(0).Cells("SAddress").Value.ToString)
        Dim s = New SqlConnectionStringBuilder(GetConnString("FarsCS"))
        Dim st = Path.GetDirectoryName(s.AttachDBFilename)
        st = st.Substring(0, st.Length - 5)
        frmCReporting.Reporting(st & "\Reports", "gcd", ds.Tables("gcd"), "")
        InsertToLog("چاپ کارت گارانتی به نام " & dgv.SelectedRows(0).Cells("GName").Value.ToString, 23)
    End Sub
    Private Sub chkProp1_CheckedChanged(sender As Object, e As EventArgs)
        ' Uses the last character of the checkbox name as a suffix, e.g. chkProp1 enables or
        ' disables cboProp1 inside pnlProp1 to match its checked state.
        gbxFilter.Controls("pnlProp" & sender.Name.Substring(sender.Name.Length - 1)).Controls("cboProp" & sender.Name.Substring(sender.Name.Length - 1)).Enabled = sender.Checked
    End Sub
    Private Sub chkPGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboPGName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub chkBenefit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

End Class
