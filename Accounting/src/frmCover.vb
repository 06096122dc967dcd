' Lets the user choose a JPEG cover picture and a layout, saves both per user under the registry's
' "Cover" key, then applies them to the main form. MeIni fills the dialog from the document
' container's current layout and the saved path, and btnOK_Click writes both values back before
' reloading the picture.
Imports Microsoft.Win32

Public Class frmCover

    Friend Sub MeIni()
        ' Center selects index 1; any other layout selects 0.
        If frmMain.DocumentContainer1.BackgroundImageLayout = ImageLayout.Center Then
            cboStyle.SelectedIndex = 1
        Else
            cboStyle.SelectedIndex = 0
        End If
        txtPath.Text = CStr(GetRegistryValue("Cover", "Path" & CurrentUser_Value, ""))
        Using Me
            ShowDialog()

        End Using
    End Sub

    Private Sub btnPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPath.Click
        ofdCover.Filter = "Picture Files(*.jpg)|*.jpg"
        If ofdCover.ShowDialog() = DialogResult.OK Then
            txtPath.Text = ofdCover.FileName
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SetRegistryValue("Cover", "Path" & CurrentUser_Value, txtPath.Text, RegistryValueKind.String)

        If cboStyle.SelectedIndex = 0 Then
            ' Index 0 stores 3 (ImageLayout.Stretch) and index 1 stores 2 (Center), mirroring
            ' MeIni.
            SetRegistryValue("Cover", "Style" & CurrentUser_Value, 3, RegistryValueKind.String)
        Else
            SetRegistryValue("Cover", "Style" & CurrentUser_Value, 2, RegistryValueKind.String)
        End If

        frmMain.pbxMain.ImageLocation = CStr(GetRegistryValue("Cover", "Path" & CurrentUser_Value, ""))
        ' Errors from here on are ignored, so a missing or unreadable picture still lets the
        ' dialog close.
        On Error Resume Next
        frmMain.pbxMain.Load()
        frmMain.BackgroundImage = frmMain.pbxMain.Image
        ' Val turns the stored string back into the layout number; 2, Center, is the default when
        ' nothing is saved.
        frmMain.BackgroundImageLayout = Val(GetRegistryValue("Cover", "Style" & CurrentUser_Value, 2))
        frmMain.DocumentContainer1.BackgroundImage = frmMain.pbxMain.Image
        frmMain.DocumentContainer1.BackgroundImageLayout = frmMain.BackgroundImageLayout

        btnClose.PerformClick()
    End Sub
End Class
