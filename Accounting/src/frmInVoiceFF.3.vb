' Moves keyboard focus on the invoice form to the first entry control whose per-field Boolean
' setting, read through GetRegistryValue under Settings\IV, is on, checking the controls in a
' fixed order.
Imports System.Drawing.Printing
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Themes
Imports System.Data.Common
Imports System.Data.SqlClient
Imports ZalleNix.Utility
Imports ExtensionMethods
Imports BPA.Tools
Imports BPA.Tools.Schema
Imports pec.pcpos

Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    Private Sub FocusFirstField()
        ' Each setting's key is the control name minus its first three characters, so cboPName is
        ' looked up as PName; earlier controls take priority over later ones.
        If CType(GetRegistryValue("Settings\IV", cboPName.Name.Substring(3), True), Boolean) Then
            cboPName.Focus()
        ElseIf CType(GetRegistryValue("Settings\IV", cboFee.Name.Substring(3), True), Boolean) Then
            cboFee.Focus()
        ElseIf CType(GetRegistryValue("Settings\IV", mskIDate.Name.Substring(3), True), Boolean) Then
            mskIDate.Focus()
        ElseIf CType(GetRegistryValue("Settings\IV", txtCode.Name.Substring(3), True), Boolean) Then
            txtCode.Focus()
        ElseIf CType(GetRegistryValue("Settings\IV", txtDescription.Name.Substring(3), True), Boolean) Then
            txtDescription.Focus()
        Else
            ' Reached only when all five earlier settings read as False, so cboGName is the
            ' fallback.
            cboGName.Focus()
        End If
    End Sub
End Class
