''' <summary>
''' Shows Level4 records, each with its Level3 name, in a grid on a child form of frmMain. MeIni
''' loads rows into ds and shows the form, and ds is disposed on close. Insert and Update open
''' frmL4Insert with the mode in its Tag, and Subsidiary opens or raises frmLevel5.
''' </summary>
Public Class frmLevel4
    Private ds As New DataSet
    Friend Sub MeIni()
        Me.MdiParent = My.Forms.frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        Dim sSQL As String = _
            "select Level4.*,Level3.L3Name from " & _
            "Level3 inner join Level4 on Level3.ID=Level4.L3ID " & _
            "order by Level4.Code"
        ' If loading fails, the form is never shown.
        If LoadData(sSQL, "Secondary", ds, cnnAccounting, True) = False Then Exit Sub
        For Each r As DataRow In ds.Tables("Secondary").Rows
            ' RowCount is read before the row is added, so the first column numbers rows 1, 2, 3;
            ' ID goes last.
            dgv.Rows.Add(dgv.RowCount + 1, r("Code"), r("L4Name"), r("Description"), r("L3Name"), r("ID"))
        Next
        Me.Show()
    End Sub
    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' RowIndex is -1 on the header row, so double-clicking a header is ignored.
        If e.RowIndex > -1 Then btnUpdate.PerformClick()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub frmGroups_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        frmL4Insert.Tag = "Insert"
        frmL4Insert.MeIni()
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        frmL4Insert.Tag = "Update"
        frmL4Insert.MeIni()
    End Sub
    Private Sub btnSubsidiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsidiary.Click
        ' An existing frmLevel5 is only brought forward, not reloaded.
        If frmLevel5.Created = False Then frmLevel5.MeIni()
        frmLevel5.BringToFront()
    End Sub
End Class
