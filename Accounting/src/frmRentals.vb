''' <summary>
''' Lists rental records in a grid and lets the user filter, refresh, edit or delete them. MeIni
''' sets default dates and a query for all rentals, and shows the form. The filter box builds a new
''' query into the SQL field, and btnRefresh_Click runs whatever query that field holds, reloads the
''' grid and writes a log entry. Deleting takes the ID from the grid's hidden ID column. Editing
''' first checks the row still exists, then opens frmRental marked for update.
''' </summary>
Public Class frmRentals

    Dim SQL As String
    Dim cmd As SqlClient.SqlCommand
    Dim ds As New DataSet

    ''' <summary>
    ''' Both date pickers start at the current date from frmMain's label. SQL starts as an
    ''' unfiltered query, so a refresh before any filter loads every rental.
    ''' </summary>
    Friend Sub MeIni()
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        SQL = "select * from Rental"
        dgv.Font = New Font(Font.Name, 10, FontStyle.Regular)
        Show()

    End Sub

    ''' <summary>
    ''' Repeats MeIni's settings calls with True instead of False, then releases the dataset filled
    ''' by LoadData.
    ''' </summary>
    Private Sub frmRentals_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        IxneVio.FormSettings(Me, True, 0)
        IxneVio.GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not IxneVio.CYear Then Exit Sub
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        Try
            ' The user is asked first. Answering No leaves the row; Yes runs the delete inside a
            ' transaction and commits it.
            cmd = New SqlClient.SqlCommand("delete from Rental where ID=@ID", IxneVio.cnnAccounting)
            ' The ID is bound before the prompt, so declining only needs to dispose the command.
            cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            If MsgBox("آیا مطمئن به حذف ردیف انتخاب شده هستید؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then
                cmd.Dispose()
                Exit Sub
            End If
            cmd.Transaction = IxneVio.cnnAccounting.BeginTransaction
            cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
            ' The log text reads the selected row's ID before the next line removes that row from
            ' the grid.
            InsertToLog(" حذف اجاره نامه سریال " & dgv.SelectedRows(0).Cells("ID").Value.ToString, 13)
            dgv.Rows.Remove(dgv.SelectedRows(0))
            cmd.Dispose()
        Catch ex As SqlClient.SqlException
            ' A failure before BeginTransaction leaves Transaction as Nothing, so rollback is
            ' attempted only when a transaction was actually started.
            If cmd IsNot Nothing AndAlso cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            MsgBox("خطایی در روند حذف اطلاعات به وجود آمده است" & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, ex.Number)
        End Try
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' Counts matching IDs to find out whether the row has since been deleted elsewhere. A
        ' result below 1 blocks the edit.
        cmd = New SqlClient.SqlCommand("select count(ID) from Rental where ID=@ID", IxneVio.cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
        If Val(cmd.ExecuteScalar.ToString) < 1 Then
            MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbNewLine & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
        Else
            frmRental.Tag = "Update"
            ' An already-open frmRental is not re-initialized. It is only given the Update tag and
            ' brought to the front.
            If Not frmRental.Created Then frmRental.MeIni()
            frmRental.BringToFront()
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not CheckDate(mskFDate) Then Exit Sub
        If Not CheckDate(mskTDate) Then Exit Sub
        ' Each clause ends with " and", so the text always ends in "and" here. For example, with
        ' only the date range, "...IDate<='x' and" loses its last four characters at the trimming
        ' step, which leaves "...IDate<='x'".
        SQL = "select * from Rental Where IDate>='" & mskFDate.SelectedDate.Replace("'", "''") & "' and IDate<='" & mskTDate.SelectedDate.Replace("'", "''") & "' and"
        If chkOwner.Checked Then SQL += " Owner like N'%" & txtOwner.Text.Trim.Replace("'", "''") & "%' and"
        If chkLodger.Checked Then SQL += " Lodger like N'%" & txtLodger.Text.Trim.Replace("'", "''") & "%' and"
        If chkSIMNo.Checked Then SQL += " SIMNo like '%" & txtSIMNo.Text.Trim.Replace("'", "''") & "%' and"

        If SQL.EndsWith("and") Then SQL = SQL.Remove(SQL.Length - 4)
        If SQL.EndsWith("where") Then SQL = SQL.Remove(SQL.Length - 6)
        btnRefresh_Click(sender, New System.EventArgs)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' If LoadData returns False, the grid keeps its previous rows.
        If Not LoadData(SQL, "Rental", ds, cnnAccounting, True) Then Exit Sub
        dgv.Rows.Clear()
        For Each r As DataRow In ds.Tables("Rental").Rows
            ' After the clear, RowCount before each Add plus one gives a running number starting
            ' at 1. The ID goes in the last column, which delete and update read.
            dgv.Rows.Add(dgv.RowCount + 1, r.Item("IDate"), r.Item("Owner"), r.Item("Lodger"), r.Item("SIMNo"), r.Item("ID"))
        Next
        InsertToLog("مشاهده ی لیست اجاره نامه ها ", 13)
        gbxFilter.Visible = False
    End Sub

    Private Sub gbxFilter_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter box is shown, the bottom panel and toolstrip are disabled and Escape
        ' maps to btnCancel. Otherwise Escape closes the form.
        pnlBottom.Enabled = Not gbxFilter.Visible : tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            Center(sender, sender.Parent)
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If

    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub chkOwner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOwner.CheckedChanged
        ' Each checkbox enables its text box, and btnOK_Click adds that field's clause only when
        ' the box is checked.
        txtOwner.Enabled = sender.Checked
    End Sub

    Private Sub chkLodger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLodger.CheckedChanged
        txtLodger.Enabled = sender.Checked
    End Sub

    Private Sub chkSIMNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSIMNo.CheckedChanged
        txtSIMNo.Enabled = sender.Checked
    End Sub
End Class
