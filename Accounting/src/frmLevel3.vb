''' <summary>
''' Third level of the chart of accounts (Level3, under a Level2 account). frmL3Insert reads the
''' selected row by column name: Code, SbName, Description, LgName and ID.
''' </summary>
Public Class frmLevel3
    Dim ds As New DataSet
    Friend Sub MeIni()
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' If loading fails, the form is never shown.
        If Not LoadData("select Level3.*,Level2.L2Name from Level2 inner join Level3 on Level2.ID=Level3.L2ID order by Level3.Code", "Level3", ds, cnnAccounting, True) Then Exit Sub
        For Each dr As DataRow In ds.Tables("Level3").Rows
            ' Values follow the designer's column order; the first is the 1-based row number.
            dgv.Rows.Add(dgv.RowCount + 1, dr("Code"), dr("L3Name"), dr("Description"), dr("L2Name"), dr("ID"))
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
        frmL3Insert.Tag = "Insert"
        frmL3Insert.MeIni()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub
        frmL3Insert.Tag = "Update"
        frmL3Insert.MeIni()
    End Sub

    Private Sub btnSubsidiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsidiary.Click
        ' An open list is brought forward instead of being loaded again.
        If frmLevel4.Created = False Then frmLevel4.MeIni()
        frmLevel4.BringToFront()
    End Sub
End Class
