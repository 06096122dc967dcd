''' <summary>
''' Lists Level2 ledger records, with the names of their Level1 parents, in a grid inside the main
''' MDI window. MeIni must be called to load and show the form, and it fills the form-level DataSet
''' that is disposed when the form closes. Double-clicking a row triggers the update button.
''' </summary>
Public Class frmLevel2
    Friend Sub MeIni()
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' If the load fails, the method exits before Me.Show, so the form stays hidden.
        If Not LoadData("select Level2.*,Level1.L1Name from Level1 inner join Level2 on Level1.ID=Level2.L1ID order by Level2.Code", "Ledger", ds, cnnAccounting, True) Then Exit Sub

        Dim dr As DataRow

        For Each dr In ds.Tables("Ledger").Rows
            ' RowCount is read before Add, so the first column numbers the rows from 1.
            dgv.Rows.Add(dgv.RowCount + 1 _
               , dr.Item("Code") _
               , dr.Item("L2Name") _
               , dr.Item("Description") _
               , dr.Item("L1Name") _
               , dr.Item("ID"))
        Next

        Me.Show()
    End Sub


    Private Sub dgv_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' The column header row has index -1, so double-clicking it does nothing.
        If e.RowIndex > -1 Then
            btnUpdate.PerformClick()
        End If
    End Sub



    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmGroups_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)

        ds.Dispose()
    End Sub


    Dim ds As New DataSet

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If dgv.SelectedRows.Count < 1 Then Exit Sub

    End Sub


    Private Sub btnSubsidiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubsidiary.Click
        ' MeIni runs only while frmLevel3 has not been created; otherwise the existing form is
        ' just brought forward.
        If frmLevel3.Created = False Then
            Call frmLevel3.MeIni()
        End If
        frmLevel3.BringToFront()
    End Sub
End Class
