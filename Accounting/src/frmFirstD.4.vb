' Handles the cheque, furniture and money grids of an opening-document form, keeping each grid's
' running total text box in step with its rows. Cheque buttons check permission with RCheck,
' confirm the selected row still exists in the database, then open an edit form or delete the
' row's records. Deletes use a per-row state cell ("New", "Update", "Insert") to decide whether to
' hide or remove the row. For furniture and money, cell begin-edit stores the old value in the
' cell Tag so end-edit can apply only the difference to the total. Option Compare Text makes every
' string comparison here, such as Tag = "Update", case-insensitive.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class frmFirstD
    Inherits System.Windows.Forms.Form

    Private Sub btnUpdatePC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdatePC.Click
        If RCheck(CurrentUser_Value, 60005, True) Then
            If dgvPCheque.SelectedRows.Count < 1 Then Exit Sub
            ' Rows whose PCID is zero or less have no database record to check, so they are
            ' ignored.
            If Val(dgvPCheque.SelectedRows(0).Cells("PCID").Value.ToString) < 1 Then Exit Sub
            ' Counting the ID in BHistory shows whether the cheque is still there. A count of
            ' zero, a null or Nothing is treated as deleted, and the edit form is not opened.
            cmd = New SqlCommand("select count(ID) from BHistory where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", dgvPCheque.SelectedRows(0).Cells("PCID").Value)
            Dim Newcode = cmd.ExecuteScalar()
            cmd.Dispose()
            If IsDBNull(Newcode) OrElse IsNothing(Newcode) Then Newcode = 0
            If Newcode < 1 Then
                MsgBox("امکان اصلاح این رکورد وجود ندارد" + ControlChars.CrLf + "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                Exit Sub
            End If
            frmBHOut.MeIni(Enums.TriAction.Update)
        End If
    End Sub
    Private Sub btnDeletePC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeletePC.Click
        If RCheck(CurrentUser_Value, 60005, True) Then
            If dgvPCheque.SelectedRows.Count < 1 Then Exit Sub
            ' The stored-procedure wrapper deletes the BHistory record for the selected PCID. A
            ' result below 1 means nothing was deleted, and the grid and SHistory are left as they
            ' are.
            If stpBHistory(Enums.TriAction.Delete, 0, -1, " ", " ", 0, " ", TriState.UseDefault, 0, 0, " ", " ", 0, " ", -1, dgvPCheque.SelectedRows(0).Cells("PCID").Value, True, -1) < 1 Then Exit Sub
            Try
                ' This removes the links between the current document (txtSanadID) and this cheque
                ' in its own transaction. On a SqlException it is rolled back, and the grid row
                ' stays so the display still matches the database.
                cmd = New SqlCommand("delete from SHistory where SanadID=@SanadID and BHID=@BHID", cnnAccounting)
                cmd.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                cmd.Parameters.AddWithValue("@BHID", dgvPCheque.SelectedRows(0).Cells("PCID").Value.ToString)
                cmd.Transaction = cnnAccounting.BeginTransaction()
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
                cmd.Dispose()
            Catch exp As SqlException
                If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
                MsgBox("خطایی در روند کار برنامه به وجود آمده است" + ControlChars.CrLf + "امکان حذف چک از لیست جزئیات سند وجود ندارد" + ControlChars.CrLf + exp.Message, MsgBoxStyle.Critical, exp.Number)
                cmd.Dispose()
                Exit Sub
            End Try
            ' On a form opened for update, a row with no state came from the database. It is
            ' marked "Insert" and hidden instead of removed. Hiding does not raise RowsRemoved, so
            ' the handler is called by hand with that row's index.
            If Tag = "Update" AndAlso dgvPCheque.SelectedRows(0).Cells("RState").Value = Nothing Then
                dgvPCheque.SelectedRows(0).Cells("RState").Value = "Insert"
                dgvPCheque.SelectedRows(0).Visible = False
                dgvPCheque_RowsRemoved(dgvPCheque, New System.Windows.Forms.DataGridViewRowsRemovedEventArgs(dgvPCheque.SelectedRows(0).Index, 1))
                Exit Sub
            End If
            Dim Index = dgvPCheque.SelectedRows(0).Index
            ' When a "New" row is deleted, any hidden "Update" row with the same PCID is set back
            ' to "Insert".
            If dgvPCheque.SelectedRows(0).Cells("RState").Value = "New" Then
                For Each rw As DataGridViewRow In dgvPCheque.Rows
                    If rw.Index <> Index AndAlso rw.Visible = False AndAlso rw.Cells("RState").Value = "Update" AndAlso rw.Cells("PCID").Value = dgvPCheque.Rows(Index).Cells("PCID").Value Then
                        rw.Cells("RState").Value = "Insert"
                    End If
                Next
            End If
            ' The deleted amount is subtracted from the total, with commas removed before Val. For
            ' example, "1,500,000" minus "250,000" gives 1250000. This must run before RemoveAt,
            ' while the selected row still exists.
            txtPCheque.Text = Val(txtPCheque.Text.Replace(",", "")) - Val(dgvPCheque.SelectedRows(0).Cells("PCAmount").Value.ToString.Replace(",", ""))
            dgvPCheque.Rows.RemoveAt(Index)
        End If
    End Sub

    Private Sub btnInsertRC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInsertRC.Click
        If RCheck(CurrentUser_Value, 60006, True) Then
            ' A receipt cheque needs a document to belong to. If none exists yet, one is created
            ' through stpD with fixed opening values, and the step stops if that fails.
            If Val(txtSanadID.Text) < 1 Then
                txtSanadID.Text = stpD(Enums.TriAction.Insert, "1380/01/01", -1, "", "سند افتتاحيه", -100, -1, 0, True)
                If Val(txtSanadID.Text) < 1 Then Exit Sub
            End If
            frmRCInsert.Tag = "Insert"
            frmRCInsert.MeIni(False)
        End If
    End Sub

    Private Sub btnUpdateRC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdateRC.Click
        If RCheck(CurrentUser_Value, 60006, True) Then
            If dgvRCheque.SelectedRows.Count < 1 Then Exit Sub
            cmd = New SqlCommand("select count(ID) from RCheque where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", dgvRCheque.SelectedRows(0).Cells("RCID").Value.ToString)
            Try
                ' AndAlso makes the database count run only for saved rows (RCID > 0), so unsaved
                ' rows go straight to the edit form. The Finally block disposes the command even
                ' when Exit Sub runs inside the Try.
                If Val(dgvRCheque.SelectedRows(0).Cells("RCID").Value.ToString) > 0 AndAlso Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این ردیف وجود ندارد" + ControlChars.CrLf + "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Exit Sub
                End If
            Finally
                cmd.Dispose()
            End Try
            frmRCInsert.Tag = "Update"
            frmRCInsert.MeIni(False)
        End If
    End Sub

    Private Sub btnDeleteRC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteRC.Click
        If RCheck(CurrentUser_Value, 60006, True) Then
            If dgvRCheque.SelectedRows.Count < 1 Then Exit Sub
            ' This follows the same sequence as the paid-cheque delete, but uses RCheque, the RCID
            ' link in SHistory and the RRState state column.
            If stpRCheque(Enums.TriAction.Delete, 0, -1, " ", " ", 0, " ", " ", " ", " ", -1, " ", -1, -1, dgvRCheque.SelectedRows(0).Cells("RCID").Value, True) < 1 Then Exit Sub
            Try
                cmd = New SqlCommand("delete from SHistory where SanadID=@SanadID and RCID=@RCID", cnnAccounting)
                cmd.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                cmd.Parameters.AddWithValue("@RCID", dgvRCheque.SelectedRows(0).Cells("RCID").Value.ToString)
                cmd.Transaction = cnnAccounting.BeginTransaction()
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
                cmd.Dispose()
            Catch exp As SqlException
                If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
                MsgBox("خطایی در روند کار برنامه به وجود آمده است" + ControlChars.CrLf + "امکان حذف چک از لیست جزئیات سند وجود ندارد" + ControlChars.CrLf + exp.Message, MsgBoxStyle.Critical, exp.Number)
                cmd.Dispose()
                Exit Sub
            End Try

            ' A row from the database with no state is hidden and marked "Insert". RowsRemoved is
            ' then raised by hand, because hiding a row does not fire it.
            If Tag = "Update" AndAlso dgvRCheque.SelectedRows(0).Cells("RRState").Value = Nothing Then
                dgvRCheque.SelectedRows(0).Cells("RRState").Value = "Insert"
                dgvRCheque.SelectedRows(0).Visible = False
                dgvRCheque_RowsRemoved(dgvRCheque, New System.Windows.Forms.DataGridViewRowsRemovedEventArgs(dgvRCheque.SelectedRows(0).Index, 1))
                Exit Sub
            End If
            Dim Index = dgvRCheque.SelectedRows(0).Index
            If dgvRCheque.SelectedRows(0).Cells("RRState").Value = "New" Then
                For Each rw As DataGridViewRow In dgvRCheque.Rows
                    If rw.Index <> Index AndAlso rw.Visible = False AndAlso rw.Cells("RRState").Value = "Update" AndAlso rw.Cells("RCID").Value = dgvRCheque.Rows(Index).Cells("RCID").Value Then
                        rw.Cells("RRState").Value = "Insert"
                    End If
                Next
            End If
            ' The receipt-cheque total drops by the row's RCAmount before the row is removed.
            txtRCheque.Text = Val(txtRCheque.Text.Replace(",", "")) - Val(dgvRCheque.SelectedRows(0).Cells("RCAmount").Value.ToString.Replace(",", ""))
            dgvRCheque.Rows.RemoveAt(Index)
        End If
    End Sub
    Private Sub dgvFurniture_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvFurniture.CellBeginEdit
        ' Columns 0 to 3 are not amount columns and take no part in the total.
        If e.ColumnIndex < 4 Then Exit Sub
        ' The value from before the edit is saved in the cell Tag. CellEndEdit takes it out of the
        ' total before adding the new value.
        dgvFurniture.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = Val(dgvFurniture.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvFurniture_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFurniture.CellEndEdit
        If e.ColumnIndex < 4 Then Exit Sub
        ' An emptied cell counts as 0, so the ToString calls below have a value to work on.
        If sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
        End If
        ' Every minus sign is removed, so furniture amounts are never negative.
        sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
        sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")), "###,0.####")
        ' The total changes only by the difference. For example, old 1,000 and typed "-2500"
        ' become "2,500", so a total of 10,000 becomes 11,500.
        txtFurniture.Text = Val(txtFurniture.Text.Replace(",", "")) - dgvFurniture.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag + Val(dgvFurniture.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvFurniture_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles dgvFurniture.RowsAdded
        ' Column 4 starts at 0 so the total addition below works even when no data is found.
        sender.Rows(e.RowIndex).Cells(4).Value = 0
        ' Each stored Amount for the row's FrID is written to FrAmount, and with several rows the
        ' last one wins. If the load fails, the handler exits and the total is not changed.
        If Not LoadData("select * from vewFirstFr where FTID=" & Val(sender.Rows(e.RowIndex).Cells("FrID").Value.ToString), "FirstFr", ds, cnnAccounting, True) Then
            Exit Sub
        End If
        For Each drw As DataRow In ds.Tables("FirstFr").Rows
            sender.Rows(e.RowIndex).Cells("FrAmount").Value = drw.Item("Amount")
        Next
        txtFurniture.Text = Val(txtFurniture.Text.Replace(",", "")) + Val(dgvFurniture.Rows(e.RowIndex).Cells(4).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvMoney_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvMoney.CellBeginEdit
        ' Columns below 3 are not amounts. For the amount columns, the old value is saved in the
        ' cell Tag for CellEndEdit.
        If e.ColumnIndex < 3 Then Exit Sub
        dgvMoney.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag = Val(dgvMoney.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvMoney_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMoney.CellEndEdit
        If e.ColumnIndex < 3 Then Exit Sub
        If sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
        End If
        ' Only a leading minus is kept, and any other minus signs are removed. For example,
        ' "-12-3" becomes "-123" and "12-3" becomes "123", so money values can be negative.
        If sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.StartsWith("-") Then
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "-" & sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
        Else
            sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("-", "")
        End If
        sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", "")), "###,0.####")
        ' The new value minus the old value stored in Tag is added to txtMoney.
        txtMoney.Text = Val(txtMoney.Text.Replace(",", "")) - sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag + Val(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace(",", ""))
    End Sub
    Private Sub dgvMoney_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles dgvMoney.RowsAdded
        dgvMoney.Rows(e.RowIndex).Cells(3).Value = 0
        If Not LoadData("select * from vewFirstM where PID=" & Val(dgvMoney.Rows(e.RowIndex).Cells("MPID").Value.ToString), "FirstM", ds, cnnAccounting, True) Then
            Exit Sub
        End If
        For Each drw As DataRow In ds.Tables("FirstM").Rows
            ' The stored Amount is written with its sign reversed, so 500 appears as -500.
            dgvMoney.Rows(e.RowIndex).Cells("MAmount").Value = drw.Item("Amount") * -1
        Next
        txtMoney.Text = Val(txtMoney.Text.Replace(",", "")) + Val(dgvMoney.Rows(e.RowIndex).Cells(3).Value.ToString.Replace(",", ""))
        ' After the total is updated, the new row is passed to SelRow.
        SelRow(sender, e.RowIndex)
    End Sub
    Private Sub txtMandeh_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMandeh.TextChanged
        FormatCur(sender, False, False)
        ' A Double used as a condition is true when it is nonzero. So any remaining balance,
        ' positive or negative, shows in red, and only zero shows in green.
        If Val(txtMandeh.Text.Replace(",", "")) Then
            txtMandeh.ForeColor = Color.Red
            lblMandeh.ForeColor = Color.Red
        Else
            txtMandeh.ForeColor = Color.Green
            lblMandeh.ForeColor = Color.Green
        End If
    End Sub

End Class
