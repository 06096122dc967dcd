Option Compare Text
Imports System.Data.SqlClient
Public Class frmAuthorization

    Private Sub frmAuthorization_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ds As New DataSet
        If Not LoadData("select UName,ID from Users where Active=1 order by UName", "Users", ds, cnnAccounting, True) Then End
        cboUName.DataSource = ds.Tables("Users")
        cboUName.DisplayMember = "UName"
        cboUName.ValueMember = "ID"
    End Sub

    ''' <summary>
    ''' The password is stored as TH of the user's ID followed by the password, as stpUsers
    ''' writes it on update. A wrong password keeps the dialog open for another try.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cboUName.SelectedValue Is Nothing Then Exit Sub
        Dim UPass As Object
        Using cmd As New SqlCommand("select UPass from Users where ID=@ID and Active=1", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", cboUName.SelectedValue)
            UPass = cmd.ExecuteScalar
        End Using
        If IsNothing(UPass) OrElse IsDBNull(UPass) OrElse TH(cboUName.SelectedValue & txtUPass.Text.Trim, strH) <> UPass.ToString Then
            MsgBox("کلمه عبور اشتباه می باشد", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtUPass.SelectAll()
            txtUPass.Focus()
            Exit Sub
        End If
        CurrentUser_Value = cboUName.SelectedValue.ToString
        CurrentUser_Text = cboUName.Text
        frmMain.UpdateUserInfo()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Without a signed-in user the program cannot go on, so closing the dialog any other way
    ''' ends it.
    ''' </summary>
    Private Sub frmAuthorization_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If DialogResult <> Windows.Forms.DialogResult.OK Then End
    End Sub
End Class
