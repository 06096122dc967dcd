''' <summary>
''' Collects bar codes for the record whose ID is carried in the form's Tag, sending each to
''' stpBarCode as a TriAction.Insert with 0 as the last argument. A returned ID below 1 leaves
''' everything unchanged. Otherwise the trimmed code is appended to frmGBars.dgv with a sequence
''' number one past its row count and the returned ID. The text boxes are then cleared and the bar
''' code box refocused so more codes can be entered. MeIni opens the dialog modally only when CYear
''' is true, and disposes it once the dialog closes.
''' </summary>
Public Class frmGBInsert
    Private cmd As SqlClient.SqlCommand

#Region "MeIni"
    Friend Sub MeIni()
        If Not CYear Then Return
        Using Me
            Me.ShowDialog()
        End Using
    End Sub
#End Region
    
#Region "InsertOK"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Tag is set by frmGBars to its own Tag, and CType must be able to convert it to Long or
        ' this click throws.
        Dim BID As Long = stpBarCode(TriAction.Insert, txtBarCode.Text.Trim, CType(Me.Tag, Long), 0)
        If BID < 1 Then Return
        ' With 4 rows already in the grid, the new row is numbered 5.
        frmGBars.dgv.Rows.Add(frmGBars.dgv.RowCount + 1, txtBarCode.Text.Trim, BID)

        Dim Ctrl As Object
        ' Ctrl is typed Object, so Clear is called late-bound on each text box.
        For Each Ctrl In Me.Controls
            If TypeOf Ctrl Is TextBoxBase Then Ctrl.Clear()
        Next
        txtBarCode.Focus()
    End Sub
#End Region

#Region "txt"
    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtBarCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBarCode.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtBarCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarCode.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatCur(sender)
    End Sub
#End Region
End Class
