' Defines and edits income/expense types in the HType table, with the Tag text "Insert" or
' "Update" choosing the mode. Option Compare Text makes those Tag checks case-insensitive. MeIni
' sets the title and a proposed code, then shows the form modally. The OK handler rejects a
' duplicate code or name, writes the row inside a transaction, refreshes the frmHType grid when
' that form exists, and logs the action.
Option Compare Text
Imports System.Data.SqlClient
Public Class frmHTInsert
    Private cmdHTInsert As SqlCommand

    Friend Sub MeIni()
        ' When CYear is False the method returns without setting up or showing the form.
        If Not CYear Then Exit Sub
        If Me.Tag = "Insert" Then
            Me.Text = "تعریف نوع هزینه/درآمد"
        Else
            Me.Text = "اصلاح نوع هزینه/درآمد"
        End If
        ' Only Insert mode proposes a code from MaxCode over HType; Update mode keeps the code
        ' already in the box.
        If Me.Tag = "Insert" Then txtCode.Text = MaxCode("HType", cnnAccounting, 0)
        Me.ShowDialog()
    End Sub
    Private Sub frmHTInsert_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposing here makes My.Forms build a new instance the next time the form is used. Mono
        ' destroys the handle again inside Dispose, so a Dispose already under way is not restarted.
        If Not Disposing Then Me.Dispose()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The code is compared as Val of the text, so "007" and "7" both become 7, and an empty
        ' box becomes 0.
        cmdHTInsert = New SqlCommand("select count(ID) from HType where Code=" & Val(txtCode.Text).ToString, cnnAccounting)
        If Me.Tag = "Update" Then
            ' Excluding the edited row's own ID lets an update keep its current code without
            ' counting as a duplicate.
            cmdHTInsert.CommandText &= " and ID<>@ID"
            cmdHTInsert.Parameters.AddWithValue("@ID", txtID.Text)
        End If
        ' The count returned as a scalar decides the clash, and the command is disposed on both
        ' branches before the next query.
        If Val(cmdHTInsert.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد وارد شده تکراری است", MsgBoxStyle.Critical, "خطا")
            txtCode.Focus()
            cmdHTInsert.Dispose()
            Exit Sub
        Else
            cmdHTInsert.Dispose()
        End If
        ' Trimming means a name made only of spaces is rejected.
        If txtHName.Text.Trim = "" Then
            MsgBox("نوع هزینه/درآمد وارد نشده است", MsgBoxStyle.Critical, "سامانه نمونه")
            txtHName.Focus()
            Exit Sub
        End If
        'IF ANY OTHER HType HAS THE SAME NAME AS THE NEW HType WAS RejectD
        cmdHTInsert = New SqlCommand("select count(ID) from HType where HName=@HName", cnnAccounting)
        cmdHTInsert.Parameters.AddWithValue("@HName", txtHName.Text.Trim)
        If Me.Tag = "Update" Then
            cmdHTInsert.CommandText &= " and ID<>@ID"
            cmdHTInsert.Parameters.AddWithValue("@ID", txtID.Text)
        End If
        If Val(cmdHTInsert.ExecuteScalar.ToString) > 0 Then
            MsgBox("این نوع هزینه/درآمد قبلا تعریف شده است", MsgBoxStyle.Critical, "خطا")
            txtHName.Focus()
            cmdHTInsert.Dispose()
            Exit Sub
        Else
            cmdHTInsert.Dispose()
        End If
        ' NewID is set only in Insert mode and stays 0 on update.
        Dim NewID As Integer
        Try
            If Me.Tag = "Insert" Then
                ' The batch returns SCOPE_IDENTITY, so ExecuteScalar yields the identity of the
                ' row just inserted.
                cmdHTInsert = New SqlCommand("insert into HType(Code,HName,Description) values(" & Val(txtCode.Text).ToString & ",@HName,@Description);select SCOPE_IDENTITY()", cnnAccounting)
            Else
                cmdHTInsert = New SqlCommand("update HType set Code=" & Val(txtCode.Text).ToString & ",HName=@HName,Description=@Description where ID=@ID", cnnAccounting)
                cmdHTInsert.Parameters.AddWithValue("@ID", txtID.Text)
            End If
            cmdHTInsert.Parameters.AddWithValue("@HName", txtHName.Text.Trim)
            cmdHTInsert.Parameters.AddWithValue("@Description", txtDescription.Text.Trim)
            ' The transaction is begun on the shared connection and attached to the command before
            ' it runs.
            cmdHTInsert.Transaction = cnnAccounting.BeginTransaction
            If Me.Tag = "Insert" Then NewID = cmdHTInsert.ExecuteScalar Else cmdHTInsert.ExecuteNonQuery()
            cmdHTInsert.Transaction.Commit()
        Catch myEx As Exception
            ' If the failure came before BeginTransaction, the command has no transaction, so the
            ' rollback is skipped; Err.Number becomes the message box title.
            If cmdHTInsert.Transaction IsNot Nothing Then cmdHTInsert.Transaction.Rollback()
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "اطلاعات ثبت نشد" & vbCrLf & myEx.Message, MsgBoxStyle.Critical, Err.Number)
            cmdHTInsert.Dispose()
            Exit Sub
        End Try
        If Me.Tag = "Insert" Then 'INSERT MODE
            If My.Forms.frmHType.Created Then
                ' The row number is RowCount + 1, and the new ID goes in the last column.
                My.Forms.frmHType.dgv.Rows.Add(My.Forms.frmHType.dgv.RowCount + 1, Val(txtCode.Text.Trim), txtHName.Text.Trim, txtDescription.Text.Trim, NewID)
                SelRow(My.Forms.frmHType.dgv, My.Forms.frmHType.dgv.RowCount - 1)
                cmdHTInsert.Dispose()
            End If
            Call InsertToLog("ثبت نوع هزینه/درآمد " & txtHName.Text.Trim, 10)
            ' Every TextBoxBase placed directly on the form is cleared, txtID included, and a
            ' fresh code is proposed so another entry can follow without reopening.
            For Each ctl As Object In Me.Controls
                If TypeOf ctl Is TextBoxBase Then ctl.Clear()
            Next
            txtCode.Text = MaxCode("HType", cnnAccounting, 0)
            txtCode.Focus()
        Else 'UPDATE MODE
            ' This needs a selected row in frmHType. The new row is inserted just below it and the
            ' old one is removed, so the edited row keeps the same index.
            Dim intSelRow As Integer = My.Forms.frmHType.dgv.SelectedRows(0).Index
            My.Forms.frmHType.dgv.Rows.Insert(intSelRow + 1, intSelRow + 1, Val(txtCode.Text.Trim), txtHName.Text.Trim, txtDescription.Text.Trim, txtID.Text)
            My.Forms.frmHType.dgv.Rows.RemoveAt(intSelRow)
            SelRow(My.Forms.frmHType.dgv, intSelRow)
            Call InsertToLog("ویرایش نوع هزینه/درآمد " & txtHName.Text.Trim, 10)
            ' Closing destroys the handle, and HandleDestroyed then disposes the form.
            Me.Close()
        End If
    End Sub

    Private Sub txtCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtDescription_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtHName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHName.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        ' Key handling runs first, then the filter limits the code box to digits.
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub
    Private Sub txtDescription_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtHName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
