Partial Public Class frmGood
    Inherits System.Windows.Forms.Form

    Private Sub btnBarCode_Click(sender As Object, e As EventArgs) Handles btnBarCode.Click
        If Me.dgv.SelectedRows.Count < 1 Then Exit Sub
        Dim SelectedRows As DataGridViewRow = Me.dgv.SelectedRows(0)
        If Not frmGoodBarCodes.Created Then
            frmGoodBarCodes.MeIni(SelectedRows.Cells("ID").Value, SelectedRows.Cells("GName").Value)
        End If
        frmGoodBarCodes.BringToFront()
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        frmImport.MeIni(Me)
    End Sub

    Private Sub btnGroupUpdate_Click(sender As Object, e As EventArgs) Handles btnGroupUpdate.Click
        Using f As New frmGroupUpdate
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Unchecking either status box rechecks the other, as in frmPersons: with both unchecked the
    ''' query would keep only inactive goods.
    ''' </summary>
    Private Sub chkActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkActive.CheckedChanged
        If Not sender.Checked Then chkInActive.Checked = True
    End Sub

    Private Sub chkInActive_CheckedChanged(sender As Object, e As EventArgs) Handles chkInActive.CheckedChanged
        If Not sender.Checked Then chkActive.Checked = True
    End Sub

    ''' <summary>
    ''' Goods (with a storage) and services (without) likewise: with both unchecked the query
    ''' would match nothing.
    ''' </summary>
    Private Sub chkWS_CheckedChanged(sender As Object, e As EventArgs) Handles chkWS.CheckedChanged
        If Not sender.Checked Then chkOS.Checked = True
    End Sub

    Private Sub chkOS_CheckedChanged(sender As Object, e As EventArgs) Handles chkOS.CheckedChanged
        If Not sender.Checked Then chkWS.Checked = True
    End Sub

    ''' <summary>
    ''' Goods at their order point include those with no stock, which the query drops unless
    ''' chkZero is checked; so chkZero is kept checked while this list is asked for.
    ''' </summary>
    Private Sub chkOrderPoint_CheckedChanged(sender As Object, e As EventArgs) Handles chkOrderPoint.CheckedChanged
        If sender.Checked Then chkZero.Checked = True
        chkZero.Enabled = Not sender.Checked
    End Sub

    ''' <summary>
    ''' The last purchase and sale prices are only worked out when chkQuantity is checked, so
    ''' their columns show only then.
    ''' </summary>
    Private Sub chkQuantity_CheckedChanged(sender As Object, e As EventArgs) Handles chkQuantity.CheckedChanged
        LastFiKh.Visible = sender.Checked
        LastFiFo.Visible = sender.Checked
    End Sub

    Private Sub txtSum_TextChanged(sender As Object, e As EventArgs) Handles txtSum.TextChanged, txtRial.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub cbo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPtName.GotFocus, cboSName.GotFocus, txtDescription.Enter
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDescription.KeyPress, cboPtName.KeyPress,
        cboSName.KeyPress, chkActive.KeyPress, chkInActive.KeyPress, chkOrderPoint.KeyPress, chkQuantity.KeyPress, chkRial.KeyPress, chkTemp.KeyPress,
        chkWS.KeyPress, chkZero.KeyPress, mskIDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub ctl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkOS.KeyDown, txtDescription.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
