''' <summary>
''' Lists the barcodes recorded for one good and lets the user add or delete them. MeIni must run
''' first: it stores the good ID, loads that good's BarCode rows into the grid as row number,
''' barcode and record ID, and only then shows the form. Inserts go through frmGoodBarCodesInsert,
''' which appends new rows straight to this grid. Deletes remove the database record through
''' stpBarCode before removing the grid row.
''' </summary>
Public Class frmGoodBarCodes
    Dim GoodID As Long
    Dim ds As New DataSet
    Friend Sub MeIni(ByVal GID As Long, ByVal GName As String)
        GoodID = GID
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' If loading fails, the method exits before Show, so the form never appears.
        If Not LoadData("select * from BarCode where GID=" & GID, "BarCode", ds, cnnAccounting, True) Then Exit Sub

        For Each r As DataRow In ds.Tables("BarCode").Rows
            ' The first column is a 1-based row number: with two rows already present, RowCount is
            ' 2, so the new row gets 3.
            dgv.Rows.Add(dgv.RowCount + 1, r!BarCode, r!ID)
        Next

        InsertToLog("مشاهده ی لیست بارکد", 17)
        Show()
        dgv.Font = New Font(Font.Name, 10, System.Drawing.FontStyle.Regular)
    End Sub

    Private Sub frmGoodBarCodes_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        Radif(sender, False)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        If Not CYear = True Then Exit Sub
        frmGoodBarCodesInsert.MeIni(GoodID)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If Not dgv.SelectedRows.Count > 0 Then Exit Sub
        ' A result below 1 is treated as a failed delete, and the grid is left untouched.
        If stpBarCode(TriAction.Delete, " ", 0, CLng(Val(dgv.SelectedRows(0).Cells("ID").Value)), True) < 1 Then Exit Sub
        InsertToLog(CStr("حذف بارکد " + dgv.SelectedRows(0).Cells("BarCode").Value), 17)
        ' The index is taken before removal so selection can move to the preceding row, and Radif
        ' then renumbers the rows.
        Dim i As Integer = dgv.SelectedRows(0).Index
        dgv.Rows.Remove(dgv.SelectedRows(0))
        SelRow(dgv, i - 1)
        Radif(dgv, False)
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(dgv, e.RowIndex)
    End Sub
End Class
