' Adds or edits a Level3 record in a modal dialog. MeIni fills the combo from Level2 and, when Tag
' is "Update", copies the selected frmLevel3.dgv row into the controls before showing the form.
' btnOK_Click rejects a duplicate Code or name, saves through stpSubsidiary, then mirrors the
' result into frmLevel3.dgv. Option Compare Text makes each Tag = "Update" test case-insensitive.
Option Compare Text

Imports System.Data.SqlClient

Public Class frmL3Insert
    Dim cmd As SqlCommand
    Dim ds As New DataSet

    Friend Sub MeIni()
        ' When CYear is False the dialog is never shown.
        If CYear = False Then Exit Sub
        If LoadData("select L2Name,ID from Level2 order by Code", "LgName", ds, cnnAccounting, True) = False Then Exit Sub
        cboLgName.DataSource = ds.Tables("LgName")
        ' Bound to the table itself: Mono lists nothing for a DataSet with "table.column" members.
        cboLgName.DisplayMember = "L2Name"
        cboLgName.ValueMember = "ID"

        If Me.Tag = "Update" = True Then
            For Each ctl As Object In Me.Controls
                If TypeOf ctl Is System.Windows.Forms.TextBoxBase OrElse TypeOf ctl Is ComboBox Then
                    ' Dropping the first three characters maps a control to its grid column, so
                    ' txtCode reads "Code", cboLgName reads "LgName" and txtID reads "ID"; every
                    ' text box and combo on the form needs a matching column.
                    ctl.Text = frmLevel3.dgv.SelectedRows(0).Cells(ctl.Name.Substring(3)).Value.ToString
                End If
            Next
            Text = "اصلاح حساب"
        End If
        Me.ShowDialog()
    End Sub

    Private Sub frmInsert_HandleDestroyed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.HandleDestroyed
        ' Frees the form once its window is gone after ShowDialog, unless disposal is already
        ' under way.
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Counts other rows with the same Code; in update mode the current ID is excluded, so
        ' keeping an unchanged code passes.
        cmd = New SqlCommand("select count(ID) from Level3 where Code=@Code", cnnAccounting)
        cmd.Parameters.AddWithValue("@Code", txtCode.Text.Trim)
        If Me.Tag = "Update" = True Then
            cmd.CommandText &= " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", frmLevel3.dgv.SelectedRows(0).Cells("ID").Value.ToString)
        End If
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد ' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری نمونه")
            txtCode.Focus()
            cmd.Dispose()
            Exit Sub
        End If

        ' Same duplicate rule as for Code, applied to the name.
        cmd = New SqlCommand("select count(ID) from Level3 where L3Name=@L3Name", cnnAccounting)
        cmd.Parameters.AddWithValue("@L3Name", txtSbName.Text.Trim)
        If Me.Tag = "Update" = True Then
            cmd.CommandText &= " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", frmLevel3.dgv.SelectedRows(0).Cells("ID").Value.ToString)
        End If
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("نام ' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری نمونه")
            txtSbName.Focus()
            cmd.Dispose()
            Exit Sub
        End If

        If Me.Tag = "Update" Then
            ' A result below 1 is treated as failure and the dialog stays open.
            If stpSubsidiary(cnnAccounting, Enums.TriAction.Update, txtCode.Text.Trim, txtSbName.Text.Trim, txtDescription.Text.Trim, cboLgName.SelectedValue, txtID.Text, True) < 1 Then Exit Sub
        Else
            ' On insert the returned value is kept in txtID as the new row's ID; below 1 means the
            ' save failed.
            txtID.Text = stpSubsidiary(cnnAccounting, Enums.TriAction.Insert, txtCode.Text.Trim, txtSbName.Text.Trim, txtDescription.Text.Trim, cboLgName.SelectedValue, 0, True)
            If Val(txtID.Text) < 1 Then Exit Sub
        End If

        If Me.Tag = "Update" = True Then
            Dim Index As Integer = frmLevel3.dgv.SelectedRows(0).Index
            ' The new row goes in after the old one, and removing the old one shifts it into
            ' place. For Index 4, the row is inserted at 5 with number 5, and after RemoveAt(4) it
            ' sits at 4 with number 5, keeping numbering 1-based.
            frmLevel3.dgv.Rows.Insert(Index + 1, Index + 1, txtCode.Text.Trim, txtSbName.Text.Trim, txtDescription.Text.Trim, cboLgName.Text, txtID.Text)
            frmLevel3.dgv.Rows.RemoveAt(Index)
            btnClose.PerformClick()
        Else
            ' Only updates the grid if frmLevel3 exists; the row number is the current count plus
            ' one.
            If frmLevel3.Created Then frmLevel3.dgv.Rows.Add(frmLevel3.dgv.Rows.Count + 1, txtCode.Text.Trim, txtSbName.Text.Trim, txtDescription.Text.Trim, cboLgName.Text, txtID.Text)
            For Each ctl As Object In Me.Controls
                ' Clears every text box, txtID included, for the next entry; the combo keeps its
                ' choice.
                If TypeOf ctl Is System.Windows.Forms.TextBoxBase Then ctl.Clear()
            Next
            txtCode.Focus()
        End If
    End Sub

    Private Sub txtCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        ' Each text box calls Sel with itself on focus.
        Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtLgName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSbName.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        ' Each key handler passes its container and itself to FocusNextControl.
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtLgName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSbName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboLgName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboLgName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

End Class
