' Shows a modal dialog for adding a user or editing the user selected in frmUsers.dgv, with the
' mode taken from the form's Tag. MeIni checks the year flag and the mode's permission code, then
' fills the fields for an edit. btnOK checks the input against the Users table, saves through
' stpUsers, writes a log entry and then updates the users grid in place. Option Compare Text makes
' the Tag tests here case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Public Class frmUInsert

    Dim cmd As SqlCommand
    Dim ds As New DataSet

    Friend Sub MeIni()

        ' RCheck is called with code 10002 to edit and 10001 to add, and the dialog opens only if
        ' it returns True.
        If CYear = False Then Exit Sub
        If Tag = "Update" Then
            If RCheck(CurrentUser_Value, 10002, True) = False Then Exit Sub
        Else
            If RCheck(CurrentUser_Value, 10001, True) = False Then Exit Sub
        End If

        If Tag = "Update" Then
            Me.Text = "اصلاح كاربر"
            txtUPass.Visible = False
            txtRUPass.Visible = False
            ' The row with ID 1 keeps its user name, because the name box is disabled for it.
            If frmUsers.dgv.SelectedRows(0).Cells("ID").Value = 1 Then txtUName.Enabled = False
            txtUName.Text = frmUsers.dgv.SelectedRows(0).Cells("UName").Value
            chkActive.Checked = frmUsers.dgv.SelectedRows(0).Cells("Active").Value
            ' Setting the height to just below the hidden password box cuts the password area off
            ' the edit form.
            Me.Height = txtUPass.Top + 65
        End If
        Me.ShowDialog()
        ' The code after ShowDialog runs only once the dialog closes, so the form is disposed
        ' after each use.
        Me.Dispose()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If txtUName.Text.Trim = "" Then
            MsgBox("نام کاربری وارد نشده است", MsgBoxStyle.Critical, "حسابداری فارس")
            txtUName.Focus()
            Exit Sub
        End If

        cmd = New SqlCommand("select count(ID) from Users where UName=@UName", cnnAccounting)
        cmd.Parameters.AddWithValue("@UName", txtUName.Text.Trim)
        If Tag = "Update" Then
            ' In edit mode the row being edited is excluded, so saving it under its own name does
            ' not count as a duplicate.
            cmd.CommandText &= " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", frmUsers.dgv.SelectedRows(0).Cells("ID").Value)
        End If
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("نام کاربری وارد شده تکراری است", MsgBoxStyle.Critical, "حسابداری فارس")
            cmd.Dispose()
            txtUName.Focus()
            Exit Sub
        End If

        If Tag = "Update" AndAlso chkActive.Checked = False Then
            ' This counts the other active users. If none remain, clearing Active on this user
            ' would leave no active user at all, so the save is refused.
            cmd = New SqlCommand("select count(ID) from Users where Active=1 and ID<>@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", frmUsers.dgv.SelectedRows(0).Cells("ID").Value)
            If Val(cmd.ExecuteScalar.ToString) = 0 Then
                MsgBox("با اين عمل كليه كاربران غير فعال شده" & vbCrLf & "و ديگر امكان ورود به برنامه وجود نخواهد داشت", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                chkActive.Focus()
                cmd.Dispose()
                Exit Sub
            End If
        End If

        If txtUPass.Text.Trim <> txtRUPass.Text.Trim Then
            MsgBox("تکرار کلمه عبور اشتباه وارد شده است", MsgBoxStyle.Critical, "حسابداری فارس")
            txtRUPass.Focus()
            Exit Sub
        End If

        If Tag = "Update" Then
            ' In edit mode a single space is passed as the password. A return of 0 stops the save
            ' before the log entry.
            If stpUsers(Enums.TriAction.Update, txtUName.Text.Trim, " ", chkActive.Checked, frmUsers.dgv.SelectedRows(0).Cells("ID").Value, True) = 0 Then Exit Sub
            InsertToLog("ویرایش کاربر " & txtUName.Text.Trim, 0)
        Else
            ' A new user is saved in two calls. The Insert call returns the new ID, and 0 stops
            ' the save. The Update call then passes that ID, the password and a single space as
            ' the name.
            txtID.Text = stpUsers(Enums.TriAction.Insert, txtUName.Text.Trim, txtUPass.Text.Trim, chkActive.Checked, 0, True)
            If Val(txtID.Text.Trim) = 0 Then Exit Sub
            InsertToLog("ثبت کاربر " & txtUName.Text.Trim, 0)

            txtID.Text = stpUsers(Enums.TriAction.Update, " ", txtUPass.Text.Trim, chkActive.Checked, txtID.Text, True)
            If Val(txtID.Text.Trim) = 0 Then Exit Sub

        End If

        If Tag = "Insert" Then
            If frmUsers.Created = True Then
                ' The first value is the row's display number, which is one more than the current
                ' row count.
                frmUsers.dgv.Rows.Add(frmUsers.dgv.RowCount + 1, txtUName.Text.Trim, chkActive.Checked, txtID.Text)
            End If

            ' Each text box, including txtID, is cleared so that another user can be entered
            ' straight away.
            For Each ctl As Object In Me.Controls
                If TypeOf ctl Is TextBoxBase Then ctl.Clear()
            Next

            txtUName.Focus()
        Else 'Tag = "Update"
            Dim i As Integer = frmUsers.dgv.SelectedRows(0).Index
            ' The new row goes in just after the selected one and keeps its display number.
            ' Removing index i then moves it into the original position.
            frmUsers.dgv.Rows.Insert(i + 1, i + 1, txtUName.Text.Trim, chkActive.Checked, frmUsers.dgv.SelectedRows(0).Cells("ID").Value)
            frmUsers.dgv.Rows.RemoveAt(i)
            btnClose.PerformClick()
        End If

    End Sub
    Private Sub txtRUPass_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRUPass.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtUName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUName.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtUPass_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUPass.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtRUPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRUPass.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtUName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtUPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUPass.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

End Class
