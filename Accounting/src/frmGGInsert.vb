Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Defines a goods group or edits the one selected in frmGGroups (Tag "Update").
''' </summary>
Public Class frmGGInsert
    Dim cmd As SqlCommand

    Friend Sub MeIni()
        If Not CYear Then Exit Sub
        ' The caller sets Tag first. "Update" preloads the row selected in frmGGroups.
        If Me.Tag = "Update" Then
            txtGGName.Text = frmGGroups.dgv.SelectedRows(0).Cells("GGName").Value.ToString
            txtDescription.Text = frmGGroups.dgv.SelectedRows(0).Cells("Description").Value.ToString
            txtID.Text = frmGGroups.dgv.SelectedRows(0).Cells("ID").Value.ToString
            Me.Text = "اصلاح گروه کالا"
        Else
            Me.Text = "گروه کالا جدید"
        End If
        Me.ShowDialog()
    End Sub

    Private Sub frmGGInsert_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposing here makes My.Forms build a new instance the next time the form is used.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        If txtGGName.Text.Trim = "" Then
            MsgBox("نام گروه وارد نشده است", MsgBoxStyle.Critical, "حسابداری فارس")
            txtGGName.Focus()
            Exit Sub
        End If
        cmd = New SqlCommand("select count(ID) from GGroups where GGName=@GGName", cnnAccounting)
        cmd.Parameters.AddWithValue("@GGName", txtGGName.Text.Trim)
        If Me.Tag = "Update" Then
            ' The group's own row is left out, so keeping its name is not a duplicate.
            cmd.CommandText &= " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", Val(txtID.Text))
        End If
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("گروهی با این نام قبلا تعریف شده است", MsgBoxStyle.Critical, "حسابداری فارس")
            txtGGName.Focus()
            cmd.Dispose()
            Exit Sub
        End If
        cmd.Dispose()
        Dim NewID As Integer
        Try
            If Me.Tag = "Update" Then
                cmd = New SqlCommand("update GGroups set GGName=@GGName,Description=@Description where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", Val(txtID.Text))
            Else
                cmd = New SqlCommand("insert into GGroups(GGName,Description) values(@GGName,@Description);select SCOPE_IDENTITY()", cnnAccounting)
            End If
            cmd.Parameters.AddWithValue("@GGName", txtGGName.Text.Trim)
            cmd.Parameters.AddWithValue("@Description", txtDescription.Text.Trim)
            cmd.Transaction = cnnAccounting.BeginTransaction
            If Me.Tag = "Update" Then cmd.ExecuteNonQuery() Else NewID = cmd.ExecuteScalar
            cmd.Transaction.Commit()
            cmd.Dispose()
        Catch ex As SqlException
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "اطلاعات ثبت نشد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            cmd.Dispose()
            Exit Sub
        End Try
        If Me.Tag = "Update" Then
            InsertToLog("ویرایش گروه کالای " & txtGGName.Text.Trim, 17)
            ' The edited row goes in below the old one and the old one is removed, so it keeps its
            ' place and row number.
            Dim row As Integer = frmGGroups.dgv.SelectedRows(0).Index
            frmGGroups.dgv.Rows.Insert(row + 1, row + 1, txtGGName.Text.Trim, txtDescription.Text.Trim, CLng(Val(txtID.Text)))
            frmGGroups.dgv.Rows.RemoveAt(row)
            SelRow(frmGGroups.dgv, row)
            Me.Close()
        Else
            InsertToLog("ثبت گروه کالای " & txtGGName.Text.Trim, 17)
            If frmGGroups.Created Then
                ' Values follow the grid's columns: row number, name, description, ID.
                frmGGroups.dgv.Rows.Add(frmGGroups.dgv.RowCount + 1, txtGGName.Text.Trim, txtDescription.Text.Trim, NewID)
            End If
            ' After an insert the dialog stays open and is cleared for the next group.
            txtGGName.Clear()
            txtDescription.Clear()
            txtGGName.Focus()
        End If
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As System.EventArgs) Handles txtGGName.GotFocus, txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub txt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtGGName.KeyPress, txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
