' Adds or edits one Level2 record through a dialog whose mode is chosen by Tag, so Tag must be set
' before MeIni is called. MeIni loads the Level1 groups into the combo. In update mode it fills
' the fields from frmLevel2's selected grid row, then shows the form modally. On OK, the entered
' code and name are each checked for duplicates, the record is written through stpLedger, and
' frmLevel2's grid is updated to match. Option Compare Text makes the Tag checks case-insensitive.
Option Compare Text
Imports System.Data.SqlClient

Public Class frmL2Insert
    Private cmd As SqlCommand
    Private ds As New DataSet
    Friend Sub MeIni()
        If Not CYear Then Exit Sub
        ' The rows load into a table named "GpName"; the combo is bound to that table, since Mono
        ' lists nothing for a DataSet with "table.column" members.
        If Not LoadData("select L1Name,ID from Level1 order by Code", "GpName", ds, cnnAccounting, True) Then Exit Sub

        Me.cboGpName.DataSource = ds.Tables("GpName")
        Me.cboGpName.DisplayMember = "L1Name"
        Me.cboGpName.ValueMember = "ID"

        ' Each text box or combo whose name minus its first three characters matches a grid column
        ' is filled from that column, so txtCode reads "Code"; a row must be selected.
        If Me.Tag = "Update" Then
            For Each txt As Object In Me.Controls
                If TypeOf txt Is TextBoxBase OrElse TypeOf txt Is ComboBox Then txt.Text = frmLevel2.dgv.SelectedRows(0).Cells(txt.Name.Substring(3)).Value.ToString()
            Next
            Me.Text = "اصلاح سرفصل"
        End If

        Me.ShowDialog()
    End Sub
    Private Sub frmInsert_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its window handle is destroyed, unless disposal is already in
        ' progress.
        If Not Disposing Then Me.Dispose()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Counts rows that already use the trimmed code; in update mode the record's own ID is
        ' excluded, so saving it with an unchanged code does not count itself.
        cmd = New SqlCommand("select count(ID) from Level2 where Code=@Code", cnnAccounting)
        cmd.Parameters.AddWithValue("@Code", txtCode.Text.Trim())
        If Me.Tag = "Update" Then
            cmd.CommandText &= " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", frmLevel2.dgv.SelectedRows(0).Cells("ID").Value.ToString())
        End If

        ' Any match stops the save before anything is written and returns focus to the offending
        ' field.
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد ' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری نمونه")
            Me.txtCode.Focus()
            cmd.Dispose()
            Exit Sub
        End If

        cmd = New SqlCommand("select count(ID) from Level2 where L2Name=@L2Name", cnnAccounting)
        cmd.Parameters.AddWithValue("@L2Name", txtLgName.Text.Trim())
        If Me.Tag = "Update" Then
            cmd.CommandText &= " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", frmLevel2.dgv.SelectedRows(0).Cells("ID").Value.ToString())
        End If

        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("نام ' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری نمونه")
            Me.txtLgName.Focus()
            cmd.Dispose()
            Exit Sub
        End If
        If Me.Tag = "Update" Then
            ' A stpLedger result below 1 is treated as failure and leaves the dialog open; on
            ' insert the result is the new ID, which is stored in txtID.
            If stpLedger(cnnAccounting, Enums.TriAction.Update, txtCode.Text.Trim(), txtLgName.Text.Trim(), txtDescription.Text.Trim(), cboGpName.SelectedValue, txtID.Text, True) < 1 Then Exit Sub
        Else
            txtID.Text = stpLedger(cnnAccounting, Enums.TriAction.Insert, txtCode.Text.Trim(), txtLgName.Text.Trim(), txtDescription.Text.Trim(), cboGpName.SelectedValue, 0, True)
            If Val(txtID.Text) < 1 Then Exit Sub
        End If

        Dim ri As Integer
        If Me.Tag = "Update" Then
            ' The new row is inserted below the old one before the old one is removed, so it ends
            ' up at index ri; e.g. ri=4 inserts at 5 numbered 5, then removes 4.
            ri = frmLevel2.dgv.SelectedRows(0).Index
            frmLevel2.dgv.Rows.Insert(ri + 1, (ri + 1), txtCode.Text.Trim(), txtLgName.Text.Trim(), txtDescription.Text.Trim(), cboGpName.Text, txtID.Text)
            frmLevel2.dgv.Rows.RemoveAt(ri)

            Me.btnClose.PerformClick()
        Else
            ' A row is added only if frmLevel2 exists; clearing affects text boxes only, so the
            ' chosen group stays selected for the next entry.
            If frmLevel2.Created Then frmLevel2.dgv.Rows.Add((frmLevel2.dgv.Rows.Count + 1), txtCode.Text.Trim(), txtLgName.Text.Trim(), txtDescription.Text.Trim(), cboGpName.Text, txtID.Text)
            For Each tb As Object In Me.Controls
                If TypeOf tb Is TextBoxBase Then tb.Clear()
            Next
            Me.txtCode.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Focus and Enter-key handling for every field is delegated to the shared Sel and
    ''' FocusNextControl helpers.
    ''' </summary>
    Private Sub txtCode_GotFocus(sender As Object, e As EventArgs) Handles txtCode.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtDescription_GotFocus(sender As Object, e As EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtLgName_GotFocus(sender As Object, e As EventArgs) Handles txtLgName.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtDescription_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtLgName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLgName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub cboGpName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboGpName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
