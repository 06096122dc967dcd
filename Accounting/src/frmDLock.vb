' Lets the user lock or unlock a range of Sanad rows, chosen either by IDate or by ID. MeIni
' checks permission, logs the view, defaults both dates to the main form's current date, picks
' date mode and shows the form modally. The radio button switches which pair of bounds can be
' edited, and key handlers move focus from field to field. One click handler serves both buttons:
' it writes the button's Tag as the Lock value inside a transaction on the shared connection, then
' commits, logs and closes, or rolls back on a SqlException.
Imports System.Data.SqlClient
Public Class frmDLock
    Private cmd As SqlCommand
    Friend Sub MeIni()
        ' When RCheck returns False the form is neither logged nor shown.
        If RCheck(CurrentUser_Value, 70000, True) = False Then Exit Sub
        InsertToLog("مشاهده ی قفل اسناد  ", 3)
        ' Both bounds start on the same date, so the default range covers that single day.
        mskFIDate.SelectedDate = frmMain.lblNow.Text
        mskTIDate.SelectedDate = frmMain.lblNow.Text
        rdbIDate.Checked = True
        ' Using Me disposes the form as soon as the modal dialog closes.
        Using Me
            ShowDialog()
        End Using

    End Sub


    ''' <summary>
    ''' Runs on both check and uncheck. Checked enables the date bounds and disables the ID bounds,
    ''' unchecked does the reverse, and focus then goes to the first enabled bound.
    ''' </summary>
    Private Sub rdbIDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbIDate.CheckedChanged

        mskFIDate.Enabled = sender.Checked
        mskTIDate.Enabled = sender.Checked
        txtFSanadID.Enabled = Not sender.Checked
        txtTSanadID.Enabled = Not sender.Checked

        If sender.Checked Then
            mskFIDate.Focus()
        Else
            txtFSanadID.Focus()
        End If

    End Sub

    Private Sub rdbIDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdbIDate.KeyPress

        FocusNextControl(sender.Parent, sender, e)

    End Sub

    Private Sub rdbSanadID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rdbSanadID.KeyPress

        FocusNextControl(sender.Parent, sender, e)

    End Sub

    Private Sub txtFSanadID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFSanadID.GotFocus

        Sel(sender)

    End Sub

    Private Sub txtTSanadID_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTSanadID.GotFocus

        Sel(sender)

    End Sub

    Private Sub mskFIDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFIDate.KeyPress

        FocusNextControl(sender.Parent, sender, e)

    End Sub

    Private Sub mskTIDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskTIDate.KeyPress

        FocusNextControl(sender.Parent, sender, e)

    End Sub

    Private Sub txtFSanadID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFSanadID.KeyPress

        ' Digit filtering runs before FocusNextControl sees the key.
        TextBoxFiltering("0123456789", e)
        FocusNextControl(sender.Parent, sender, e)

    End Sub

    Private Sub txtTSanadID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTSanadID.KeyPress

        TextBoxFiltering("0123456789", e)
        FocusNextControl(sender.Parent, sender, e)

    End Sub

    ''' <summary>
    ''' Both buttons share this handler. Each button's Tag is written as the Lock value, and a Tag
    ''' of 1 selects the locking log message below.
    ''' </summary>
    Private Sub btnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock.Click, btnUnLock.Click
        Try
            If rdbIDate.Checked = True Then
                ' An invalid date ends the click before any transaction is opened.
                If CheckDate(mskFIDate) = False Then Exit Sub
                If CheckDate(mskTIDate) = False Then Exit Sub

                ' The transaction is begun on the shared connection and bound to cmd, so commit
                ' and rollback both go through cmd.Transaction. The bounds are inclusive, so equal
                ' dates touch only that one day.
                cmd = New SqlCommand("update Sanad set Lock=" & sender.Tag.ToString & " where IDate>=@FIDate and IDate<=@TIDate", cnnAccounting, cnnAccounting.BeginTransaction)
                cmd.Parameters.AddWithValue("@FIDate", mskFIDate.SelectedDate)
                cmd.Parameters.AddWithValue("@TIDate", mskTIDate.SelectedDate)
            Else
                cmd = New SqlCommand("update Sanad set Lock=" & sender.Tag.ToString & " where ID>=@FSanadID and ID<=@TSanadID", cnnAccounting, cnnAccounting.BeginTransaction)
                ' The ID bounds are also inclusive, so 10 and 12 update IDs 10, 11 and 12.
                cmd.Parameters.AddWithValue("@FSanadID", txtFSanadID.Text)
                cmd.Parameters.AddWithValue("@TSanadID", txtTSanadID.Text)
            End If
            cmd.ExecuteNonQuery()
            ' The commit comes before logging and the success message, so those follow only a
            ' committed update.
            cmd.Transaction.Commit()
            cmd.Dispose()
            If sender.Tag.ToString = 1 Then
                InsertToLog("قفل کردن اسناد", 3)
            Else
                InsertToLog("باز کردن اسناد", 3)
            End If
            MsgBox("عملیات با موفقیت انجام شد", MsgBoxStyle.Information, "حسابداری فارس")
            btnCancel.PerformClick()
        Catch ex As SqlException
            ' Rolls back only when the command and its transaction exist, so the failed update
            ' leaves no lock change behind.
            If cmd IsNot Nothing AndAlso cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            ' The SQL Server error number becomes the message box title.
            MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number)
        End Try

    End Sub

End Class
