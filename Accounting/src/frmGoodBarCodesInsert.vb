''' <summary>
''' Modal dialog that adds barcodes to the good passed to MeIni. Each successful insert is logged
''' and appended to the frmGoodBarCodes grid, and the text boxes are cleared for the next entry.
''' </summary>
Public Class frmGoodBarCodesInsert
    Dim GoodID As Long
    Friend Sub MeIni(ByVal GID As Long)
        If Not CYear = True Then Exit Sub
        GoodID = GID
        Using Me

            ShowDialog()
        End Using
    End Sub

    Private Sub btnInsertOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim ID As Long
        ID = stpBarCode(TriAction.Insert, txtBarCode.Text.Trim, GoodID, 0, True)
        ' An ID below 1 means the insert did not happen, so the typed text is kept for correction.
        If ID < 1 Then Exit Sub
        InsertToLog("ثبت بارکد " & txtBarCode.Text.Trim, 17)
        frmGoodBarCodes.dgv.Rows.Add(frmGoodBarCodes.dgv.RowCount + 1, txtBarCode.Text.Trim, ID)
        For Each c As Object In Me.Controls
            If TypeOf c Is TextBoxBase Then
                c.Clear()
            End If
        Next
        txtBarCode.Focus()
    End Sub

    Private Sub txtBarCode_Enter(sender As Object, e As EventArgs) Handles txtBarCode.Enter
        Sel(sender)
    End Sub
End Class
