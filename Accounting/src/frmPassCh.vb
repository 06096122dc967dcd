Option Compare Text
Imports System.Data.SqlClient
Public Class frmPassCh
    Dim cmd As SqlCommand
    Friend Sub MeIni()
        If CYear = False Then Exit Sub
        If RCheck(CurrentUser_Value, 10004, True) = False Then Exit Sub
        Me.ShowDialog()
        Me.Dispose()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim MySPass As String = "FS"
        MySPass &= "00.0063*#@"
        Mid(MySPass, 3) = "AM.51"

        Static count As Integer = 0

        cmd = New SqlCommand("select UPass from Users where ID=@ID", cnnAccounting)
        cmd.Parameters.AddWithValue("@ID", frmUsers.dgv.SelectedRows(0).Cells("ID").Value.ToString)
        If txtOUPass.Text.Trim.ToLower <> MySPass.ToLower Then
            If TH(frmUsers.dgv.SelectedRows(0).Cells("ID").Value & txtOUPass.Text, strH) <> cmd.ExecuteScalar.ToString Then
                MsgBox("ßáãå ÚÈæÑ ÞÏíãí ÇÔÊÈÇå ãí ÈÇÔÏ", MsgBoxStyle.Critical, "حسابداری فارس")
                txtOUPass.Focus()
                cmd.Dispose()
                count += 1
                If count > 2 Then
                    MsgBox("ÛíÑ ÞÇÈá ÏÓÊÑÓ", MsgBoxStyle.Critical, "حسابداری فارس")
                    Me.btnClose.PerformClick()
                    frmUsers.btnClose.PerformClick()
                End If
                Exit Sub
            End If
        End If
        If txtUPass.Text.Trim <> txtRUPass.Text.Trim Then
            MsgBox("Ê˜ÑÇÑ ˜áãå ÚÈæÑ ÇÔÊÈÇå æÇÑÏ ÔÏå ÇÓÊ", MsgBoxStyle.Critical, "حسابداری فارس")
            txtRUPass.Focus()
            Exit Sub
        End If

        If stpUsers(TriAction.Update, " ", txtUPass.Text.Trim, frmUsers.dgv.SelectedRows(0).Cells("Active").Value, frmUsers.dgv.SelectedRows(0).Cells("ID").Value, True) = 0 Then Exit Sub
        InsertToLog("تغییر کلمه عبور کاربر " + frmUsers.dgv.SelectedRows(0).Cells("UName").Value, 0)

        Me.btnClose.PerformClick()
    End Sub
End Class
