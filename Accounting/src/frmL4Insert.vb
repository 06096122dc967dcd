' Shows a modal dialog that adds or edits a Level4 account, which is linked to a Level3 account
' picked from a combo box. MeIni fills the combo box, pre-fills the fields from the row selected
' in frmLevel4's grid when Tag is "Update", and then opens the dialog. btnOK rejects a duplicate
' code or name, saves through stpSecondary, and then mirrors the change in frmLevel4's grid.
' Option Compare Text makes the string comparisons, including the Tag checks, ignore case.
Option Compare Text
Imports ClsFarsi.PersianDate
Imports System.Data.SqlClient
Public Class frmL4Insert
    Dim cmd As SqlCommand
    Dim ds As New DataSet
    Friend Sub MeIni()
        ' If either check fails, the method returns before ShowDialog, so the dialog never opens.
        If CYear = False Then Exit Sub
        If LoadData("select L3Name,ID from Level3 order by Code", "SbName", ds, cnnAccounting, True) = False Then Exit Sub
        cboSbName.DataSource = ds.Tables("SbName")
        ' Bound to the table itself: Mono lists nothing for a DataSet with "table.column" members.
        cboSbName.DisplayMember = "L3Name"
        cboSbName.ValueMember = "ID"
        If Me.Tag = "Update" Then
            ' Each text box or combo box name, minus its three-letter prefix, must match a grid
            ' column; for example txtCode reads column "Code" and cboSbName reads "SbName".
            For Each ctl In Me.Controls
                If TypeOf ctl Is TextBoxBase OrElse TypeOf ctl Is ComboBox Then
                    ctl.Text = frmLevel4.dgv.SelectedRows(0).Cells(ctl.Name.Substring(3)).Value.ToString
                End If
            Next
            Me.Text = "اصلاح حساب"
        End If
        ' MeIni opens the dialog itself, so callers set Tag first and call MeIni rather than Show.
        Me.ShowDialog()
    End Sub

    Private Sub frmInsert_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form when its window handle is destroyed, unless disposal is already under
        ' way.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' In update mode the current row is excluded by ID, so saving with the code unchanged does
        ' not count as a duplicate.
        cmd = New SqlCommand("select count(ID) from Level4 where Code=@Code", cnnAccounting)
        cmd.Parameters.AddWithValue("@Code", txtCode.Text.Trim)
        If Me.Tag = "Update" Then
            cmd.CommandText &= " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", frmLevel4.dgv.SelectedRows(0).Cells("ID").Value.ToString)
        End If
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد ' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری فارس")
            txtCode.Focus()
            cmd.Dispose()
            Return
        End If
        cmd = New SqlCommand("select count(ID) from Level4 where L4Name=@L4Name", cnnAccounting)
        cmd.Parameters.AddWithValue("@L4Name", txtScName.Text.Trim)
        If Me.Tag = "Update" Then
            cmd.CommandText &= " and ID<>@ID"
            cmd.Parameters.AddWithValue("@ID", frmLevel4.dgv.SelectedRows(0).Cells("ID").Value.ToString)
        End If
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("نام ' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری فارس")
            txtScName.Focus()
            cmd.Dispose()
            Return
        End If

        If Me.Tag = "Update" Then
            ' A result below 1 aborts the save and leaves the dialog open for correction.
            If stpSecondary(cnnAccounting, TriAction.Update, txtCode.Text.Trim, txtScName.Text.Trim, txtDescription.Text.Trim, cboSbName.SelectedValue, txtID.Text, True) < 1 Then Exit Sub
        Else
            ' An insert returns the new ID, which is kept in txtID for the grid row.
            txtID.Text = stpSecondary(cnnAccounting, TriAction.Insert, txtCode.Text.Trim, txtScName.Text.Trim, txtDescription.Text.Trim, cboSbName.SelectedValue, 0, True)
            If Val(txtID.Text) < 1 Then Exit Sub
        End If

        If Me.Tag = "Update" Then
            ' The edited row replaces the old one by inserting at r+1 and then removing r; for
            ' example, with r = 4 the new row lands at index 4 and its first cell shows 5.
            Dim r As Integer = frmLevel4.dgv.SelectedRows(0).Index
            frmLevel4.dgv.Rows.Insert(r + 1, r + 1, txtCode.Text.Trim, txtScName.Text.Trim, txtDescription.Text.Trim, cboSbName.Text, txtID.Text)
            frmLevel4.dgv.Rows.RemoveAt(r)
            btnClose.PerformClick()
        Else
            ' The row number is the current count plus one.
            If frmLevel4.Created Then frmLevel4.dgv.Rows.Add(frmLevel4.dgv.Rows.Count + 1, txtCode.Text.Trim, txtScName.Text.Trim, txtDescription.Text.Trim, cboSbName.Text, txtID.Text)
            ' Every text box is cleared, including txtID, while the combo box keeps its choice for
            ' the next entry.
            For Each ctl In Me.Controls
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

    Private Sub txtLgName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScName.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        ' Each text box and the combo box pass their keystrokes, along with their parent
        ' container, to FocusNextControl.
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtLgName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboSbName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSbName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
