' A dialog adds or edits one FrType record and mirrors the change into the grid on frmFrType. The
' caller sets Tag to "Insert" or "Update" and then calls MeIni, which fills the boxes from the
' selected grid row when updating and shows the form modally. btnOK rejects blank or duplicate
' names with a count query, then calls stpFrType and logs the action. Insert mode appends a grid
' row and clears the form for the next entry, while Update mode replaces the selected row and
' closes.
Option Compare Text
Imports System.Data.SqlClient
Public Class frmFTInsert
    Dim cmd As SqlCommand
    Sub MeIni()
        ' When CYear is False the dialog is never shown.
        If CYear = False Then Exit Sub
        If Me.Tag = "Update" Then
            For Each a In Me.Controls
                If TypeOf a Is TextBoxBase Then
                    ' Each text box name must be a three-character prefix plus a grid column name,
                    ' so txtFrName reads column FrName.
                    a.Text = frmFrType.dgv.SelectedRows(0).Cells(a.Name.Substring(3)).Value
                End If
            Next
            Me.Text = "اصلاح اموال"
        End If
        ' Using disposes the form once the modal dialog closes.
        Using Me
            Me.ShowDialog()
        End Using
    End Sub
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        If txtFrName.Text.Trim = "" Then MsgBox("نوع اموال وارد نشده است", MsgBoxStyle.Critical, "حسابداری فارس") : txtFrName.Focus() : Exit Sub
        cmd = New SqlCommand("select count(ID) from FrType where FrName=@FrName", cnnAccounting)
        cmd.Parameters.AddWithValue("@FrName", txtFrName.Text.Trim)
        ' In update mode the record's own ID is excluded, so keeping the same name is not counted
        ' as a duplicate.
        If Me.Tag = "Update" Then cmd.CommandText += " and ID<>@ID" : cmd.Parameters.AddWithValue("@ID", txtID.Text) 'اگر ویرایش است. تکراری در نظر گرفته نشود
        If Val(cmd.ExecuteScalar.ToString) > 0 Then MsgBox("این نوع اموال قبلا تعریف شده است", MsgBoxStyle.Critical, "خطا") : txtFrName.Focus() : cmd.Dispose() : Exit Sub
        cmd.Dispose()
        ' An empty ID gives Val 0, which selects the insert path.
        If Val(txtID.Text.Trim) < 1 Then
            ' The insert's result becomes the new ID, and anything below 1 stops the save.
            txtID.Text = stpFrType(cnnAccounting, TriAction.Insert, txtFrName.Text.Trim, txtDescription.Text.Trim, 0, True)
            If Val(txtID.Text.Trim) < 1 Then Exit Sub
        Else
            If stpFrType(cnnAccounting, TriAction.Update, txtFrName.Text.Trim, txtDescription.Text.Trim, txtID.Text.Trim, True) < 1 Then Exit Sub
            InsertToLog(" ویرایش اموال " & txtFrName.Text.Trim, 9)
        End If

        If Me.Tag = "Insert" Then
            If frmFrType.Created Then
                ' The first cell is a row number one past the current row count.
                frmFrType.dgv.Rows.Add(frmFrType.dgv.RowCount + 1, txtFrName.Text.Trim, txtDescription.Text.Trim, txtID.Text.Trim)
            End If
            InsertToLog(" ثبت اموال " & txtFrName.Text.Trim, 9)
            For Each a In Me.Controls
                If TypeOf a Is TextBoxBase Then a.Clear()
            Next
            txtFrName.Focus()
        Else
            Dim i As Integer = frmFrType.dgv.SelectedRows(0).Index
            ' The new row goes in after the selected row at index i, and then index i is removed,
            ' so the edited row keeps its position and its number i+1.
            frmFrType.dgv.Rows.Insert(i + 1, i + 1, txtFrName.Text.Trim, txtDescription.Text.Trim, txtID.Text)
            frmFrType.dgv.Rows.RemoveAt(i)
            Me.Close()
        End If
    End Sub

    Private Sub txtCode_GotFocus(sender As Object, e As System.EventArgs)
        Sel(sender)
    End Sub
    Private Sub txtDescription_GotFocus(sender As Object, e As System.EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtFrName_GotFocus(sender As Object, e As System.EventArgs) Handles txtFrName.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' The key goes to FocusNextControl before the digit-only filter runs.
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub
    Private Sub txtDescription_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtFrName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
