' Shows every Part row in a grid and sends insert and update to the frmPtInsert form, which reads
' its Tag to pick the mode. Deletes happen here directly. MeIni must be called to fill the grid
' and show the form, and it returns early when RCheck fails for 2000. A delete is refused while
' Good rows still point to the part; otherwise the row is removed and the grid is reordered with
' Radif. The cmd field holds the delete command so the error handler can roll back and dispose it.
Imports System.Data.SqlClient
Public Class frmParts
    Private ds As New DataSet
    Private cmd As SqlCommand
    Friend Sub MeIni()
        If Not RCheck(CurrentUser_Value, 2000, True) Then Exit Sub
        Me.MdiParent = My.Forms.frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' This local cmd is separate from the cmd field and is disposed when the Using block ends.
        Using cmd As Object = New SqlCommand("SELECT * FROM Part ORDER BY ID", cnnAccounting)
            With CType(cmd.ExecuteReader, SqlDataReader)
                Do While .Read
                    ' The first cell is a running number: the first row read gets 1 and the second
                    ' gets 2. ID is stored last so that update and delete can read it by the
                    ' column name "ID".
                    dgv.Rows.Add(dgv.RowCount + 1, .Item("Code"), .Item("PtName"), .Item("Description"), .Item("ID"))
                Loop
                .Close()
            End With
        End Using
        dgv.Font = New System.Drawing.Font(Me.Font.Name, 10, FontStyle.Regular)
        MyBase.Show()
        InsertToLog("مشاهده ی بخش ها ", 20)
    End Sub
    Private Sub frmPart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub
    Private Sub dgvPart_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        ' The Tag is set before MeIni so that frmPtInsert can read the mode when it starts.
        My.Forms.frmPtInsert.Tag = "Insert"
        My.Forms.frmPtInsert.MeIni()
    End Sub
    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        My.Forms.frmPtInsert.Tag = "Update"
        My.Forms.frmPtInsert.MeIni()
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' Deleting only goes ahead while CYear is True.
        If Not CYear Then Exit Sub
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' This counts the goods that belong to the selected part. Any count above zero blocks the
        ' delete, because those Good rows still reference it by PtID.
        cmd = New SqlClient.SqlCommand("select count(ID) from Good where PtID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
        Dim i As Integer = cmd.ExecuteScalar
        Dim SelIndex As Integer
        If i > 0 Then
            MsgBox("شما مجاز به حذف این بخش نیستید" + vbCrLf + "کالاهایی عضو این بخش می باشند", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "نرم افزار نمونه")
            cmd.Dispose()
            Exit Sub
        End If
        Try
            SelIndex = dgv.SelectedRows(0).Index
            cmd = New SqlCommand("delete  from Part where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            ' The user is asked first; only Yes runs the delete inside a transaction, so nothing is
            ' deleted without confirmation.
            If MsgBox("در صورت حذف امکان بازیابی وجود ندارد" + vbCrLf + "آیا مطمئن به حذف بخش زیر هستید؟" + vbCrLf + dgv.SelectedRows(0).Cells("PtName").Value, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.DefaultButton2, "نرم افزار نمونه") = vbYes Then
                cmd.Transaction = cnnAccounting.BeginTransaction
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
            Else
                cmd.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            ' The transaction is Nothing if the failure happened before BeginTransaction, so a
            ' rollback is tried only when one was started.
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbCrLf & "ردیف انتخاب شده حذف نگردید" & vbCrLf & ex.Message, MsgBoxStyle.Critical, Err.Number)
            cmd.Dispose()
            Exit Sub
        End Try
        ' The name is read from the row that is still selected, so this must stay before RemoveAt.
        InsertToLog("حذف  بخش " & dgv.SelectedRows(0).Cells("PtName").Value.ToString, 20)
        dgv.Rows.RemoveAt(SelIndex)
        Radif(dgv, False)
        ' SelIndex was saved before the row was removed. Deleting the row at index 3 therefore
        ' selects index 2.
        SelRow(dgv, SelIndex - 1)
        cmd.Dispose()
    End Sub
    Private Sub txtCode_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtDescription_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtPtName_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtCode_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub
    Private Sub txtDescription_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtPtName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then
            ' F3 opens the search form and passes it this form and the grid.
            My.Forms.frmSearch.MeIni(Me, sender)
        End If
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Every added row is passed to SelRow, so while MeIni loads the grid, the last call gets
        ' the final row's index.
        SelRow(dgv, e.RowIndex)
    End Sub
End Class
