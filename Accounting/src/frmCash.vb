' Lists each cash box in a grid with a balance summed from its CHistory rows, and offers buttons
' to add, edit, delete or view the history of the selected box. MeIni must be called to check
' rights, log the visit, fill the grid and show the form. Each row added to the grid raises
' dgv_RowsAdded, which adds the row's Amount to the running total in txtSum. The cmdCash field is
' reused by the delete and balance handlers, and each handler builds a fresh command for its own
' query.
Option Compare Text

Imports System.Data.SqlClient

Public Class frmCash
    Dim dsCash As New DataSet
    Dim cmdCash As SqlCommand

    Friend Sub MeIni()
        ' When RCheck returns False the method returns at once, so nothing is logged or loaded and
        ' the form is never shown.
        If RCheck(CurrentUser_Value, 100, True) = False Then Return
        InsertToLog("مشاهده ی صندوق", 7)

        Me.MdiParent = frmMain

        FormSettings(Me, False, 0)
        GridSettings(dgv, False)

        Dim drCash As SqlDataReader
        ' The subquery sums every CHistory row whose CID matches the box's ID, so each box's
        ' balance is worked out by the database. Rows come back ordered by ID.
        Dim cmdReader As Object = New SqlCommand("select Code,CName,(SELECT SUM(Amount)FROM CHistory WHERE CID=Cash.ID)AS Amount,Description,ID from Cash order by ID", cnnAccounting)
        drCash = cmdReader.ExecuteReader

        Dim dtCash As New DataTable()
        ' Load reads every row into memory, so the reader can be closed on the next line, before
        ' the grid is filled.
        dtCash.Load(drCash)
        drCash.Close()
        For Each rw As DataRow In dtCash.Rows
            ' The first cell is a 1-based row number: the third row goes in at index 2 and gets 3.
            ' Each insert fires dgv_RowsAdded.
            dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, rw("Code"), rw("CName"), rw("Amount"), rw("Description"), rw("ID"))
        Next

        Dim fs As FontStyle = FontStyle.Regular
        ' The registry values default to 0 (regular style) and to the form's own font size.
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then fs = FontStyle.Bold
        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), fs)

        Me.Show()
    End Sub

    Private Sub frmCash_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        dsCash.Dispose()
    End Sub

    Private Sub dgvCash_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A double-click on the column header gives RowIndex -1 and must not open a history.
        If e.RowIndex < 0 Then Return
        btnCHistory.PerformClick()
    End Sub

    Private Sub dgvCash_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCash_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        dgv.Height = pnlBottom.Top - 1
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        frmMain.mnuCInsert.PerformClick()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Return
        frmCInsert.Tag = "Update"
        frmCInsert.MeIni()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgv.SelectedRows.Count = 0 Then Return
        Dim lRow As Integer
        Try
            ' The index is saved before the delete so that the grid row can be removed afterwards
            ' and the row above it selected.
            lRow = dgv.SelectedRows(0).Index
            cmdCash = New SqlCommand("delete  from Cash where ID=@ID", cnnAccounting)
            cmdCash.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            ' The prompt comes first. Only a Yes runs the delete, inside a transaction; No leaves the
            ' row and the grid unchanged.
            If MsgBox("در صورت حذف امکان بازیابی وجود ندارد" + vbCrLf + "آیا مطمئن به حذف صندوق زیر هستید؟" + vbCrLf + dgv.SelectedRows(0).Cells("CName").Value, MsgBoxStyle.Critical + vbYesNo + vbDefaultButton2 + vbMsgBoxRight, "نرم افزار نمونه") = MsgBoxResult.Yes Then
                cmdCash.Transaction = cnnAccounting.BeginTransaction
                cmdCash.ExecuteNonQuery()
                cmdCash.Transaction.Commit()
            Else
                cmdCash.Dispose()
                Return
            End If
        Catch ex As Exception
            ' A transaction exists only if Yes was chosen, so a failure before the prompt skips
            ' the rollback.
            If cmdCash.Transaction IsNot Nothing Then cmdCash.Transaction.Rollback()
            MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbCrLf & "ردیف انتخاب شده حذف نگردید" & vbCrLf & ex.Message, MsgBoxStyle.Critical, Err.Number)
            cmdCash.Dispose()
            Return
        End Try
        ' The grid changes only after the commit has succeeded, so a failed delete leaves the grid
        ' as it was.
        dgv.Rows.RemoveAt(lRow)
        Radif(dgv, False)
        SelRow(dgv, lRow - 1)
        cmdCash.Dispose()
    End Sub

    Private Sub btnCHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHistory.Click
        If dgv.SelectedRows.Count = 0 Then Return
        If frmCHistory.Created = False Then frmCHistory.MeIni()
        frmCHistory.BringToFront()
    End Sub

    Private Sub btnAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dgv.SelectedRows.Count < 1 Then Return
        cmdCash = New SqlCommand("select sum(Amount) from CHistory where CID=@CID", cnnAccounting)
        cmdCash.Parameters.AddWithValue("@CID", dgv.SelectedRows(0).Cells("ID").Value)
        ' Each ExecuteScalar call runs the query again. A negative balance is shown as a positive
        ' number with a trailing minus: -1500 is displayed as "1,500-".
        If Val(cmdCash.ExecuteScalar.ToString) < 0 Then
            MsgBox("کل موجودی این صندوق برابر با " & Format(Val(cmdCash.ExecuteScalar.ToString) * -1, "###,0.##-") & " است", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight, "موجودی صندوق")
        Else
            MsgBox("کل موجودی این صندوق برابر با " & Format(Val(cmdCash.ExecuteScalar.ToString), "###,0.####") & " است", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight, "موجودی صندوق")

        End If
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then frmSearch.MeIni(Me, sender)
    End Sub

    Private Sub dgv_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' The commas that FormatCur adds are stripped first, because Val stops reading at a comma.
        ' For example, "1,200" plus 300 gives 1500, while Val("1,200") alone would give 1.
        txtSum.Text = Val(txtSum.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Amount").Value.ToString)
        SelRow(dgv, e.RowIndex)
    End Sub
    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged
        ' Every change to the total, including each one made while rows load, is reformatted
        ' through FormatCur.
        FormatCur(sender, False, False)
    End Sub
End Class
