''' <summary>
''' Lists level-six accounting records, each joined with its level-five parent name, in a grid, and
''' sends insert and edit requests to frmL6Insert. The mode is set through frmL6Insert's Tag before
''' its MeIni is called. MeIni must run for this form to be filled and shown. Closing the form calls
''' the same settings routines with True and disposes the dataset.
''' </summary>
Public Class frmLevel6
    Dim ds As New DataSet
    Friend Sub MeIni()
        Me.MdiParent = frmMain
        IxneVio.FormSettings(Me, False, 0)
        IxneVio.GridSettings(Me.dgv, False)
        ' The inner join drops any Level6 row whose L5ID has no matching Level5 row. If loading
        ' fails, the method returns before the form is shown.
        If Not (IxneVio.LoadData("select Level6.*,Level5.L5Name from Level5 inner join Level6 on Level5.ID=Level6.L5ID order by Level6.Code", "Level6", ds, IxneVio.cnnAccounting, True)) Then Return
        For Each dr As DataRow In ds.Tables("Level6").Rows
            ' The first column is a 1-based running number taken from the current row count.
            dgv.Rows.Add(dgv.RowCount + 1, dr("Code"), dr("L6Name"), dr("Description"), dr("L5Name"), dr("ID"))
        Next dr
        Me.Show()
    End Sub

    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' A double-click on a header row (index -1) is ignored. Any other row goes through the
        ' same path as the Update button.
        If e.RowIndex > -1 Then btnUpdate.PerformClick()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmGroups_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        IxneVio.FormSettings(Me, True, 0)
        IxneVio.GridSettings(Me.dgv, True)
        ds.Dispose()
    End Sub

    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        frmL6Insert.Tag = "Insert" : frmL6Insert.MeIni()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' Update needs a selected row, but Insert does not.
        If dgv.SelectedRows.Count < 1 Then Return
        frmL6Insert.Tag = "Update" : frmL6Insert.MeIni()
    End Sub
End Class
