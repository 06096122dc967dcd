' A dialog for adding or editing one record of the Messages table, opened through MeIni and driven
' by the grid on frmMessages. When Tag is "Update", MeIni copies the selected grid row into the
' fields and reads the full description from the database. Otherwise it fills in the current date
' and time. btnOK saves through stpMessages, writes a log entry, and then replaces or appends the
' matching grid row.
Option Compare Text
Public Class frmMgInsert
    Dim cmd As SqlClient.SqlCommand

    Friend Sub MeIni()

        ' When CYear is False the dialog is never shown.
        If CYear = False Then Exit Sub

        If Tag = "Update" Then
            For Each c In Controls
                ' Each text box name minus its three-character prefix is the grid column name, so
                ' txtID reads column "ID".
                If TypeOf c Is TextBoxBase Then c.Text = frmMessages.dgv.SelectedRows(0).Cells(c.Name.Substring(3)).Value.ToString()
            Next
            ' The date box is a date picker, not a text box, so the loop above leaves it out.
            mskMDate.SelectedDate = frmMessages.dgv.SelectedRows(0).Cells("MDate").Value.ToString()

            ' The grid cell may hold only the description's first line (see btnOK), so the full
            ' text is read back by ID.
            cmd = New SqlClient.SqlCommand("select Description from Messages where ID=@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@ID", frmMessages.dgv.SelectedRows(0).Cells("ID").Value.ToString)
            txtDescription.Text = cmd.ExecuteScalar()
            cmd.Dispose()
        Else
            mskMDate.SelectedDate = frmMain.lblNow.Text
            ' Keeps hours and minutes only; a TimeOfDay of 09:05:33.12 gives "09:05".
            mskMTime.Text = Now.TimeOfDay.ToString.Substring(0, 5)
        End If

        ShowDialog()

    End Sub

    Private Sub MgInsert_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its window handle is gone, unless disposal is already under way.
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CheckDate(mskMDate) = False Then Exit Sub
        ' A positive ID means an existing record is updated; otherwise the insert returns the new
        ' ID. A result below 1 stops here and leaves the grid untouched.
        If Val(txtID.Text) > 0 Then
            If stpMessages(cnnAccounting, TriAction.Update, mskMDate.SelectedDate, mskMTime.Text, txtDescription.Text.Trim, TriState.UseDefault, CLng(txtID.Text), True) < 0 Then
                Exit Sub
            Else
                InsertToLog("ویرایش پیام با آی دی " & txtID.Text, 19)
            End If
        Else
            txtID.Text = stpMessages(cnnAccounting, TriAction.Insert, mskMDate.SelectedDate, mskMTime.Text, txtDescription.Text.Trim, TriState.UseDefault, 0, True)
            If Val(txtID.Text) < 1 Then
                Exit Sub
            Else
                InsertToLog("ثبت پیام جدید با آی دی " & txtID.Text, 19)
            End If
        End If

        If Tag = "Update" Then
            Dim index As Integer = frmMessages.dgv.SelectedRows(0).Index
            Try
                ' Remove at IndexOf(vbCrLf) keeps only the first line. If there is no line break,
                ' IndexOf returns -1 and Remove throws, so the Catch inserts the full text
                ' instead.
                frmMessages.dgv.Rows.Insert(index + 1, {index + 1, mskMDate.SelectedDate, mskMTime.Text, txtDescription.Text.Remove(txtDescription.Text.IndexOf(vbCrLf)), txtID.Text})
            Catch ex As Exception
                frmMessages.dgv.Rows.Insert(index + 1, {index + 1, mskMDate.SelectedDate, mskMTime.Text, txtDescription.Text, txtID.Text})
            End Try
            ' The new row was placed right after the old one, so removing the old one leaves the
            ' new row at the same index.
            frmMessages.dgv.Rows.RemoveAt(index)
            btnCancel.PerformClick()
        Else
            Try
                If frmMessages.Created Then frmMessages.dgv.Rows.Add(frmMessages.dgv.RowCount + 1, mskMDate.SelectedDate, mskMTime.Text, txtDescription.Text.Remove(txtDescription.Text.IndexOf(vbCrLf)), txtID.Text)
            Catch ex As Exception
                If frmMessages.Created Then frmMessages.dgv.Rows.Add(frmMessages.dgv.RowCount + 1, mskMDate.SelectedDate, mskMTime.Text, txtDescription.Text, txtID.Text)
            End Try
            ' This clears txtID too, so the next OK on this dialog takes the insert path again.
            For Each c In Controls
                If TypeOf c Is TextBox Then c.Clear()
            Next
            mskMDate.Focus()
        End If

    End Sub

    Private Sub mskMDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub mskMTime_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskMTime.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        ' Puts the caret at the end of the text rather than selecting it.
        sender.SelectionStart = sender.Text.Length
    End Sub

    Private Sub mskMDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskMDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskMTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskMTime.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress

    End Sub
End Class
