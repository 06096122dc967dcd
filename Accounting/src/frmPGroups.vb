' Lists the rows of the PGroups table in a grid and lets the user insert, edit or delete a group.
' MeIni must be called first: it loads the table into ds, fills the grid and shows the form.
' Insert and update are handed to frmPGInsert, with update marked through its Tag. Delete first
' checks that no Persons row points to the group, asks the user to confirm, removes the record in
' a transaction, then takes the row out of the grid and renumbers it. The fields ds and cmd are
' shared across handlers; ds is disposed when the form closes.
Imports System.Data.OleDb
Imports System.Data.SqlClient


Friend Class frmPGroups
    ''' <summary>
    ''' Holds the PGroups table filled by MeIni; FormClosed disposes it.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Reused by btnDelete_Click for both its count query and its delete, and disposed on each exit
    ''' path.
    ''' </summary>
    Dim cmd As SqlCommand
    Friend Sub MeIni()
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' If loading fails, the method returns before Show, so the form stays hidden and nothing
        ' is logged.
        If Not LoadData("select * from PGroups", "PGroups", ds, cnnAccounting, True) Then Exit Sub
        For Each r As DataRow In ds.Tables("PGroups").Rows
            ' The first cell is a running number: an empty grid gives the first row 1 and the next
            ' row 2. The ID cell is read later by update and delete.
            dgv.Rows.Add(dgv.RowCount + 1, r("PGName"), r("FiCode"), r("Description"), r("ID"))
        Next
        dgv.Font = New Font(Font.Name, 10, FontStyle.Regular)
        Show()
        InsertToLog("مشاهده ی لیست گروه ها ", 8)
    End Sub

    Private Sub frmPGroups_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Calls the same helpers as MeIni, but with True instead of False.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgvPGroups_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        ' A header click can change the order of the rows, so Radif runs again here, as it does
        ' after a delete.
        Radif(dgv, False)
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        frmMain.mnuPGInsert.PerformClick()
    End Sub

    Private Sub txtIGroupName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' Tag is set before MeIni is called so that frmPGInsert opens in update mode rather than
        ' insert mode.
        frmPGInsert.Tag = "Update"
        frmPGInsert.MeIni()
    End Sub

    Private Sub txtIGroupName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboIFiForoosh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        ' When CYear is False the delete ends without any message.
        If Not CYear Then Exit Sub
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        ' A group that any Persons row refers to through PGID is refused before the user is asked
        ' to confirm.
        cmd = New SqlCommand("select count(ID) from Persons where PGID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
        Dim iCount As Integer = cmd.ExecuteScalar
        If iCount > 0 Then
            MsgBox("شما مجاز به حذف این گروه نیستید" & vbNewLine & _
                   "اشخاصی عضو این گروه می باشند", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.DefaultButton1, "حسابداری فارس")
            cmd.Dispose()
            Exit Sub
        End If
        Dim iRow As Integer
        Try
            ' The index is kept so that the grid can be fixed after the record is deleted.
            iRow = dgv.SelectedRows(0).Index
            cmd = New SqlCommand("delete  from PGroups where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", dgv.SelectedRows(0).Cells("ID").Value)
            ' The user is asked first; the row is deleted inside a transaction only when the
            ' answer is Yes, and any other answer leaves it untouched.
            If MsgBox("در صورت حذف امکان بازیابی وجود ندارد" & vbNewLine & _
                      "آیا مطمئن به حذف گروه زیر هستید؟" & vbNewLine & dgv.SelectedRows(0).Cells("PGName").Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, _
                        "حسابداری فارس") = MsgBoxResult.Yes Then
                cmd.Transaction = cnnAccounting.BeginTransaction
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
                InsertToLog("حذف گروه " & dgv.SelectedRows(0).Cells("PGName").Value.ToString, 8)
            Else
                cmd.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            ' Transaction is still Nothing if the failure came before BeginTransaction, so
            ' rollback is only attempted once a transaction exists.
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbNewLine & _
                   "ردیف انتخاب شده حذف نگردید" & vbNewLine & ex.Message, MsgBoxStyle.Critical, Err.Number)
            cmd.Dispose()
            Exit Sub
        End Try
        ' The grid changes only after the commit succeeds. Deleting the row at index 3 moves the
        ' selection to index 2; deleting index 0 passes -1 to SelRow.
        dgv.Rows.RemoveAt(iRow)
        Radif(dgv, False)
        SelRow(dgv, iRow - 1)
        cmd.Dispose()
    End Sub

    Private Sub txtGroupName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtGroupName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboFiForoosh_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        ' F3 opens the search form for this form and its grid.
        If e.KeyCode = Keys.F3 Then frmSearch.MeIni(Me, sender)
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Each added row is selected in turn, so once MeIni finishes filling the grid the last row
        ' is selected.
        SelRow(sender, e.RowIndex)
    End Sub

End Class
