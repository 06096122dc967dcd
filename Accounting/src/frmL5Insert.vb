' Adds or edits one Level5 row, whose parent is picked from a combo of Level4 rows. The caller
' sets Tag to "Update" for edit mode, then calls MeIni. MeIni fills the combo and, when editing,
' copies the selected row of frmLevel5's grid into the controls before showing the form modally.
' btnOK rejects a Code or L5Name already held by another row, then saves through stpLevel5 and
' mirrors the result into frmLevel5's grid.
Option Compare Text
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports Accounting.Enums
Public Class frmL5Insert
    Inherits System.Windows.Forms.Form
    Dim cmd As SqlCommand
    Dim ds As New DataSet
    Sub MeIni()
        ' When CYear is false the form is never loaded or shown.
        If Not CYear Then Exit Sub
        ' The rows load into a table named "L4Name"; the combo is bound to that table, since Mono
        ' lists nothing for a DataSet with "table.column" members.
        If Not LoadData("select L4Name,ID from Level4 order by Code", "L4Name", ds, cnnAccounting, True) Then Exit Sub
        cboL4Name.DataSource = ds.Tables("L4Name")
        cboL4Name.DisplayMember = "L4Name"
        cboL4Name.ValueMember = "ID"

        ' Option Compare Text makes this Tag test case-insensitive.
        If Me.Tag = "Update" Then
            Dim ctl
            For Each ctl In Me.Controls
                If TypeOf ctl Is TextBoxBase OrElse TypeOf ctl Is ComboBox Then
                    ' Each grid column is found from the control's name minus its three-character
                    ' prefix, so txtCode reads "Code" and cboL4Name reads "L4Name"; every text box
                    ' and combo needs a matching column.
                    ctl.Text = frmLevel5.dgv.SelectedRows.Item(0).Cells(ctl.Name.Substring(3)).Value.ToString
                End If
            Next
            Me.Text = "اصلاح حساب"
        End If
        Me.ShowDialog()
    End Sub
    Private Sub frmInsert_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its handle goes, unless disposal is already under way.
        If Not Disposing Then Dispose()
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        cmd = New SqlCommand("select count(ID) from Level5 where Code=@Code", cnnAccounting)
        cmd.Parameters.AddWithValue("@Code", txtCode.Text.Trim)
        If Me.Tag = "Update" Then
            ' Leaves out the edited row itself, so keeping its own Code unchanged doesn't count as
            ' a duplicate.
            cmd.CommandText += " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", frmLevel5.dgv.SelectedRows.Item(0).Cells("ID").Value.ToString)
        End If

        ' The count comes back as an object and goes through Val; any count above zero blocks the
        ' save.
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد ' وارد شده تکراری است '", Critical, "حسابداری فارس")
            txtCode.Focus()
            cmd.Dispose()
            Exit Sub
        End If

        cmd = New SqlCommand("select count(ID) from Level5 where L5Name=@L5Name", cnnAccounting)
        cmd.Parameters.AddWithValue("@L5Name", txtL5Name.Text.Trim)
        If Me.Tag = "Update" Then
            cmd.CommandText += " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", frmLevel5.dgv.SelectedRows.Item(0).Cells("ID").Value.ToString)
        End If
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("نام ' وارد شده تکراری است '", Critical, "حسابداری فارس")
            txtL5Name.Focus()
            cmd.Dispose()
            Exit Sub
        End If

        If Me.Tag = "Update" Then
            ' A result below 1 is taken as failure, and the form stays open with its input.
            If stpLevel5(cnnAccounting, TriAction.Update, txtCode.Text.Trim, txtL5Name.Text.Trim, txtDescription.Text.Trim, _
            cboL4Name.SelectedValue, txtID.Text, True) < 1 Then Exit Sub
        Else
            ' Inserting passes 0 as ID; the returned new ID is kept in txtID and later goes into
            ' the grid row.
            txtID.Text = stpLevel5(cnnAccounting, TriAction.Insert, txtCode.Text.Trim, txtL5Name.Text.Trim, txtDescription.Text.Trim, cboL4Name.SelectedValue, 0, True)
            If Val(txtID.Text) < 1 Then Exit Sub
        End If

        If Me.Tag = "Update" Then
            Dim RowIndex% = frmLevel5.dgv.SelectedRows.Item(0).Index
            ' The new row's first cell is its 1-based number; for selected index 3 it goes in at
            ' index 4 showing 4, and after index 3 is removed it moves up to index 3.
            frmLevel5.dgv.Rows.Insert(RowIndex + 1, RowIndex + 1, _
            txtCode.Text.Trim, txtL5Name.Text.Trim, txtDescription.Text.Trim, cboL4Name.Text, txtID.Text)
            frmLevel5.dgv.Rows.RemoveAt(RowIndex)
            btnClose.PerformClick()
        Else
            ' The grid is only touched while frmLevel5 is open, and the new row is numbered one
            ' past the current row count.
            If frmLevel5.Created Then
                frmLevel5.dgv.Rows.Add(frmLevel5.dgv.Rows.Count + 1, txtCode.Text.Trim, txtL5Name.Text.Trim, txtDescription.Text.Trim, cboL4Name.Text, txtID.Text)
            End If
            Dim ctl
            For Each ctl In Me.Controls
                ' All text boxes, txtID included, are cleared for the next entry, while the combo
                ' keeps its choice.
                If TypeOf ctl Is TextBoxBase Then ctl.Clear()
            Next
            txtCode.Focus()
        End If

    End Sub
    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtLgName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtL5Name.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        ' Every input control sends its key presses to FocusNextControl along with its parent.
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtLgName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtL5Name.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboLgName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboL4Name.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

End Class
