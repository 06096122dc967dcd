' A modal dialog that adds a Level6 account or, when its Tag is "Update", edits the row selected
' in frmLevel6's grid. MeIni loads the Level5 list into the combo, fills the fields in update mode
' and shows the form. btnOK_Click rejects a duplicate code or name, saves through stpLevel6, then
' copies the change into frmLevel6.dgv. A grid row must be selected before update mode is used,
' because both methods read SelectedRows(0).
Option Compare Text
Imports System.Data.SqlClient
Public Class frmL6Insert
    Dim cmd As SqlCommand
    Dim ds As New DataSet
    Friend Sub MeIni()
        If CYear = False Then Exit Sub
        ' LoadData fills table "L5Name" of ds. If it returns False, the dialog is never shown.
        If Not LoadData("select L5Name,ID from Level5 order by Code", "L5Name", ds, cnnAccounting, True) Then Exit Sub
        cboL5Name.DataSource = ds.Tables("L5Name")
        ' Bound to the table itself: Mono lists nothing for a DataSet with "table.column" members.
        cboL5Name.DisplayMember = "L5Name"
        cboL5Name.ValueMember = "ID"
        If Me.Tag = "Update" Then
            For Each ctrl In Me.Controls
                If TypeOf ctrl Is TextBoxBase OrElse TypeOf ctrl Is ComboBox Then
                    ' Each control's name minus its three-letter prefix names the grid column, so
                    ' txtCode reads "Code" and cboL5Name reads "L5Name". Renaming a control needs
                    ' a column with the matching name.
                    ctrl.Text = frmLevel6.dgv.SelectedRows(0).Cells(ctrl.Name.Substring(3)).Value.ToString
                End If
            Next
            Me.Text = "اصلاح حساب"
        End If
        Me.ShowDialog()
    End Sub
    Private Sub frmInsert_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its handle is gone, unless disposal is already under way, so each
        ' closed dialog releases its resources.
        If Not Disposing Then Me.Dispose()
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        cmd = New SqlCommand("select count(ID) from Level6 where Code=@Code", cnnAccounting)
        cmd.Parameters.AddWithValue("@Code", txtCode.Text.Trim)
        If Me.Tag = "Update" Then
            ' In update mode the edited record's own ID is excluded, so keeping its unchanged code
            ' is not counted as a duplicate. The name check below does the same.
            cmd.CommandText &= " and ID<>" & frmLevel6.dgv.SelectedRows(0).Cells("ID").Value.ToString
        End If
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد ' وارد شده تکراری است '", vbCritical, "حسابداری فارس")
            txtCode.Focus()
            cmd.Dispose()
            Exit Sub
        End If
        cmd = New SqlCommand("select count(ID) from Level6 where L6Name=@L6Name", cnnAccounting)
        cmd.Parameters.AddWithValue("@L6Name", txtL6Name.Text.Trim)
        If Me.Tag = "Update" Then
            cmd.CommandText &= " and ID<>" & frmLevel6.dgv.SelectedRows(0).Cells("ID").Value.ToString
        End If
        If Val(cmd.ExecuteScalar.ToString) > 0 Then
            MsgBox("نام ' وارد شده تکراری است '", vbCritical, "حسابداری فارس")
            txtL6Name.Focus()
            cmd.Dispose()
            Exit Sub
        End If
        If Me.Tag = "Update" Then
            ' An update must report at least one affected row. Otherwise the dialog stays open and
            ' the grid is left as it was.
            If stpLevel6(cnnAccounting, Enums.TriAction.Update, txtCode.Text.Trim, txtL6Name.Text.Trim, txtDescription.Text.Trim, CLng(cboL5Name.SelectedValue), CLng(txtID.Text), True) < 1 Then
                Exit Sub
            End If
        Else
            ' On insert, stpLevel6 returns the new ID. A value below 1 leaves the grid unchanged.
            txtID.Text = stpLevel6(cnnAccounting, Enums.TriAction.Insert, txtCode.Text.Trim, txtL6Name.Text.Trim, txtDescription.Text.Trim, CLng(cboL5Name.SelectedValue), 0, True)
            If Val(txtID.Text) < 1 Then Exit Sub
        End If
        If Me.Tag = "Update" Then
            Dim Row As Integer = frmLevel6.dgv.SelectedRows(0).Index
            ' The replacement row goes in right after the selected one and the original is then
            ' removed, so the edited row keeps its place. Its first cell is Row+1, so index 4
            ' shows number 5.
            frmLevel6.dgv.Rows.Insert(Row + 1, Row + 1, txtCode.Text.Trim, txtL6Name.Text.Trim, txtDescription.Text.Trim, cboL5Name.Text, txtID.Text)
            frmLevel6.dgv.Rows.RemoveAt(Row)
            btnClose.PerformClick()
        Else
            If frmLevel6.Created Then
                ' The grid is updated only when frmLevel6 exists. The new row is numbered with the
                ' row count plus one.
                frmLevel6.dgv.Rows.Add(frmLevel6.dgv.Rows.Count + 1, txtCode.Text.Trim, txtL6Name.Text.Trim, txtDescription.Text.Trim, cboL5Name.Text, txtID.Text)
            End If
            For Each ctrl In Me.Controls
                ' Only text boxes are cleared, so the chosen Level5 stays set for entering several
                ' accounts under it.
                If TypeOf ctrl Is TextBoxBase Then ctrl.Clear()
            Next
            txtCode.Focus()
        End If
    End Sub

    Private Sub txtCode_GotFocus(sender As Object, e As EventArgs) Handles txtCode.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtDescription_GotFocus(sender As Object, e As EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtLgName_GotFocus(sender As Object, e As EventArgs) Handles txtL6Name.GotFocus
        Sel(sender)
    End Sub
    Private Sub txtCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCode.KeyPress
        ' Each KeyPress handler passes the box and its container to FocusNextControl.
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtDescription_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub txtLgName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtL6Name.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboSbName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboL5Name.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
