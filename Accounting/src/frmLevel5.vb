''' <summary>
''' Fifth level of the chart of accounts (Level5, under a Level4 account). frmL5Insert reads the
''' selected row by column name: Code, L5Name, Description, L4Name and ID.
''' </summary>
Public Class frmLevel5
    Dim ds As New DataSet
    Friend Sub MeIni()
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' If loading fails, the form is never shown.
        If Not LoadData("select Level5.*,Level4.L4Name from Level4 inner join Level5 on Level4.ID=Level5.L4ID order by Level5.Code", "Level5", ds, cnnAccounting, True) Then Exit Sub
        For Each dr As DataRow In ds.Tables("Level5").Rows
            ' Values follow the designer's column order; the first is the 1-based row number.
            dgv.Rows.Add(dgv.RowCount + 1, dr("Code"), dr("L5Name"), dr("Description"), dr("L4Name"), dr("ID"))
        Next
        Me.Show()
    End Sub

    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' Row index -1 is the header row.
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
        frmL5Insert.Tag = "Insert"
        frmL5Insert.MeIni()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        frmL5Insert.Tag = "Update"
        frmL5Insert.MeIni()
    End Sub

    Private Sub btnSubsidiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsidiary.Click
        ' An open list is brought forward instead of being loaded again.
        If frmLevel6.Created = False Then frmLevel6.MeIni()
        frmLevel6.BringToFront()
    End Sub
End Class
