' Adds or edits a product group row in the PGroups table and mirrors the change in the grid on
' frmPGroups. MeIni is the entry point: the caller sets Tag to "Insert" or "Update" first, and for
' "Update" the selected grid row fills the controls before the dialog opens modally. btnOK
' validates the name and rejects duplicates. It then writes inside a transaction on the shared
' connection cnnAccounting, logs the action and patches the grid. Insert mode clears the fields
' for another entry, while update mode closes the dialog.
Option Compare Text
Imports System.Data.SqlClient
Public Class frmPGInsert
    Dim cmd As SqlCommand
    Friend Sub MeIni()
        ' When CYear is False the dialog is never shown.
        If CYear = False Then
            Exit Sub
        End If
        If Me.Tag = "Update" Then
            For Each c In Me.Controls
                ' Each matched control's name minus its three-letter prefix must equal a grid
                ' column name, e.g. txtPGName reads column "PGName". A control without such a
                ' column makes the cell lookup throw.
                If TypeOf c Is TextBoxBase Or TypeOf c Is ComboBox Or TypeOf c Is NumericUpDown Then
                    c.Text = frmPGroups.dgv.SelectedRows(0).Cells(c.Name.Substring(3)).Value
                End If
            Next
            ' Mono's NumericUpDown keeps its Value when only its Text is set.
            nudRDate.Value = frmPGroups.dgv.SelectedRows(0).Cells("RDate").Value
            Me.Text = "اصلاح گروه"
        End If
        Me.ShowDialog()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        If txtPGName.Text.Trim = "" Then
            MsgBox("نام گروه وارد نشده است", vbCritical, "حسابداری فارس")
            txtPGName.Focus()
            Exit Sub
        End If
        cmd = New SqlCommand("select count(ID) from PGroups where PGName=@PGName", cnnAccounting)
        cmd.Parameters.AddWithValue("@PGName", txtPGName.Text.Trim)
        If Me.Tag = "Update" Then
            ' Excluding the edited row's own ID lets an update keep its unchanged name without
            ' counting as a duplicate.
            cmd.CommandText += " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", txtID.Text)
        End If


        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("این گروه قبلا تعریف شده است", vbCritical, "حسابداری فارس")
            txtPGName.Focus()
            cmd.Dispose()
            Exit Sub
        End If
        Dim row As Integer, NewID As Integer
        Try

            If Me.Tag = "Insert" Then
                cmd = New SqlCommand("insert into PGroups(PGName,FiCode,Description) values(@PGName," & Me.nudRDate.Value.ToString & ",@Description);select SCOPE_IDENTITY()", cnnAccounting)
                cmd.Parameters.AddWithValue("@PGName", txtPGName.Text.Trim)
                cmd.Parameters.AddWithValue("@Description", txtDescription.Text.Trim)
            Else
                row = frmPGroups.dgv.SelectedRows(0).Index
                cmd = New SqlCommand("update PGroups set PGName=@PGName,Description=@Description,FiCode=" & Me.nudRDate.Value.ToString & " where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@PGName", txtPGName.Text.Trim)
                cmd.Parameters.AddWithValue("@Description", txtDescription.Text.Trim)
                cmd.Parameters.AddWithValue("@ID", txtID.Text)
            End If
            cmd.Transaction = cnnAccounting.BeginTransaction
            If Me.Tag = "Insert" Then NewID = cmd.ExecuteScalar Else cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
            cmd.Dispose()
        Catch ex As SqlException
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "اطلاعات ثبت نشد" & vbCrLf & ex.Message, vbCritical, ex.Number)
            cmd.Dispose()
            Exit Sub
        End Try
        If Me.Tag = "Insert" Then
            InsertToLog("ثبت گروه " & txtPGName.Text.Trim, 8)
            If frmPGroups.Created = True Then
                ' The grid row is added only if frmPGroups exists, and its first cell continues
                ' the 1-based numbering.
                frmPGroups.dgv.Rows.Add(frmPGroups.dgv.RowCount + 1, txtPGName.Text.Trim, nudRDate.Value, txtDescription.Text.Trim, NewID)
            End If
            Me.txtDescription.Clear()
            Me.nudRDate.Value = 0
            Me.txtPGName.Clear()
            Me.txtPGName.Focus()
        Else
            InsertToLog("ویرایش گروه " & txtPGName.Text.Trim, 8)
            ' Inserting at row+1 before removing the old row leaves the replacement at the
            ' original index. For example, with row 2 the new row carries number 3 and then moves
            ' to index 2.
            frmPGroups.dgv.Rows.Insert(row + 1, row + 1, txtPGName.Text.Trim, nudRDate.Value, txtDescription.Text.Trim, CLng(Val(txtID.Text)))
            frmPGroups.dgv.Rows.RemoveAt(row)
            Me.btnClose.PerformClick()
        End If
    End Sub
    Private Sub frmPGInsert_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form when its handle is destroyed, unless disposal is already in progress.
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub txtDescription_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtPGName_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtPGName.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtPGName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPGName.KeyPress
            FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtDescription_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
            FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboFi_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
            FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub nudRDate_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudRDate.GotFocus
        Sel(sender)
    End Sub
    Private Sub nudRDate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles nudRDate.KeyPress
            FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
