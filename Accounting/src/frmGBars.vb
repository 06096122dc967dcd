''' <summary>
''' Lists the bar codes whose GID matches the number in the form's Tag, opening as an MDI child of
''' frmMain. MeIni loads matching BarCode rows into ds and copies each into dgv as a sequence
''' number, bar code and ID. Inserts happen in the modal frmGBInsert, which receives this form's Tag
''' and appends new rows straight to frmGBars.dgv. Deletes call stpBarCode with the selected row's
''' ID and drop the row only when the call reports success. Closing passes True to FormSettings,
''' calls GridSettings and disposes ds.
''' </summary>
Public Class frmGBars
    Private ds As New DataSet
    Private cmd As SqlClient.SqlCommand

#Region "MeIni"
    Friend Sub MeIni()

        Me.MdiParent = frmMain
        FormSettings(Me)
        GridSettings(dgv, False)

        ' Val reads the Tag's leading number and CLng rounds it, so a non-numeric Tag queries
        ' GID=0. If loading fails, the method returns before Show, so the form never appears.
        If Not LoadData("select * from BarCode where GID=" & CLng(Val(Me.Tag.ToString)), "BarCode", ds, cnnAccounting) Then Return
        Dim sdr As DataRow
        For Each sdr In ds.Tables("BarCode").Rows
            ' The grid's column order is sequence number, bar code, ID; the delete handler reads
            ' the ID column by name.
            dgv.Rows.Add(dgv.RowCount + 1, sdr("BarCode"), sdr("ID"))
        Next
        Me.Show()
    End Sub
#End Region

#Region "Me"
    Private Sub frmGBars_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True)
        GridSettings(dgv)
        ds.Dispose()
    End Sub
#End Region

#Region "dgv"
    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender)
    End Sub
#End Region

#Region "btn"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region "Insert"
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        ' CYear is checked here and again in frmGBInsert.MeIni, so the dialog opens only when it
        ' is true.
        If Not CYear Then Return

        frmGBInsert.Tag = Me.Tag
        frmGBInsert.MeIni()
    End Sub
#End Region

#Region "Update"
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dgv.SelectedRows.Count = 0 Then Return
        frmStInsert.Tag = "Update"
        frmStInsert.MeIni()
    End Sub
#End Region

#Region "Delete"
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgv.SelectedRows.Count < 1 Then Return
        ' Only the ID matters for a delete; the code and group arguments are filler. A result
        ' below 1 keeps the row in the grid.
        If stpBarCode(TriAction.Delete, " ", 0, Val(dgv.SelectedRows(0).Cells("ID").Value)) < 1 Then Return


        ' The index is read before removal, because once the row is removed SelectedRows(0) no
        ' longer refers to it.
        Dim RowIndex As Integer = dgv.SelectedRows(0).Index
        dgv.Rows.Remove(dgv.SelectedRows(0))

        ' Deleting the row at index 2 selects index 1, the row that was above it.
        SelRow(dgv, RowIndex - 1)
        Radif(dgv)
    End Sub
#End Region


    Private Sub txtICode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtIDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtISName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtUCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtUDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtUSName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub



    Private Sub txtICode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        ' Only the characters 0 to 9 are passed to TextBoxFiltering.
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtIDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtISName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtUCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtUDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtUSName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub dgv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyUp
        If e.KeyCode = Keys.F3 Then
            ' F3 opens frmSearch with this form and the grid that raised the key.
            frmSearch.MeIni(Me, sender)
        End If
    End Sub

    Private Sub dgv_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        ' Each added block selects its first new row, so after MeIni's loop the last loaded row is
        ' the one selected.
        SelRow(dgv, e.RowIndex)
    End Sub
End Class
