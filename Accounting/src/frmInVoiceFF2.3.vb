' Partial form that gives keyboard focus to the first input control whose setting under
' Settings\IV is true.
Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    Public WithEvents dgv As System.Windows.Forms.DataGridView
    Public WithEvents TabControl1 As TabControl

    Private Sub FocusFirstField()

        ' Checks run in fixed priority order, and the first true setting wins; each key drops the
        ' control's three-letter prefix, so cboPName looks up PName.
        If IxneVio.GetRegistryValue("Settings\IV", cboPName.Name.Substring(3), True) Then
            cboPName.Focus()
        ElseIf IxneVio.GetRegistryValue("Settings\IV", cboFee.Name.Substring(3), True) Then
            cboFee.Focus()
        ElseIf IxneVio.GetRegistryValue("Settings\IV", mskIDate.Name.Substring(3), True) Then
            mskIDate.Focus()
        ElseIf IxneVio.GetRegistryValue("Settings\IV", txtCode.Name.Substring(3), True) Then
            txtCode.Focus()
        ElseIf IxneVio.GetRegistryValue("Settings\IV", txtDescription.Name.Substring(3), True) Then
            txtDescription.Focus()
        Else
            ' Fallback when none of the five settings is true.
            cboGName.Focus()
        End If

    End Sub


End Class
