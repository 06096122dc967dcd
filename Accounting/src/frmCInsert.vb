' Adds or edits one cash box record. The form runs in update mode when Tag is "Update" and in
' insert mode otherwise; Option Compare Text makes those Tag comparisons case-insensitive. MeIni
' checks the year and the user's right, fills the fields, then shows the form modally. btnOK
' validates the code and name for uniqueness in the Cash table and saves through stpCash. It then
' updates frmCash's grid and writes a log entry.
Option Compare Text
Imports System.Data.SqlClient

Public Class frmCInsert
    ''' <summary>
    ''' Shared by both uniqueness queries in btnOK and recreated before each one.
    ''' </summary>
    Private cmdCInsert As SqlCommand

    Friend Sub MeIni()
        ' Unless CYear is true, the form is never shown.
        If Not CYear Then Return

        If Me.Tag = "Update" Then
            ' Update needs right 1002 for the current user and insert needs 1001. If the check
            ' fails, the method exits before the dialog opens.
            If Not RCheck(CurrentUser_Value, 1002) Then Exit Sub
        Else
            If Not RCheck(CurrentUser_Value, 1001) Then Exit Sub
        End If
        '---------------------------------------------------
        If Me.Tag = "Update" Then
            ' Each text box's name minus its first three characters names a grid column, so
            ' txtCName reads the CName cell of frmCash's first selected row. Update mode therefore
            ' needs a selected row and matching column names.
            For Each Ctrl In Me.Controls
                If TypeOf Ctrl Is TextBoxBase Then Ctrl.Text = frmCash.dgv.SelectedRows(0).Cells(Ctrl.Name.Substring(3)).Value
            Next
            Me.Text = "اصلاح صندوق"
        Else
            txtCode.Text = MaxCode("Cash", cnnAccounting)
        End If
        '-----------------------------------------
        Using Me
            ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The code is read through Val after removing thousands separators, so "1,250" becomes
        ' 1250.
        cmdCInsert = New SqlCommand("select count(ID) from Cash where Code=" & Val(txtCode.Text.Replace(",", "")).ToString, cnnAccounting)
        If Me.Tag = "Update" Then
            ' Excludes the record being edited, so saving it with its unchanged code is not a
            ' duplicate.
            cmdCInsert.CommandText += " and ID<>@ID"
            cmdCInsert.Parameters.AddWithValue("@ID", txtID.Text)
        End If
        If Val(cmdCInsert.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد صندوق' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری فارس")
            txtCode.Focus()
            cmdCInsert.Dispose()
            Exit Sub
        End If
        '----------------------------------------------------------------
        If (txtCName.Text.Trim = "") Then
            MsgBox("نام صندوق وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtCName.Focus()
            Exit Sub
        End If
        '-----------------------------------------------------------------
        cmdCInsert = New SqlCommand("select count(ID) from Cash where CName=@CName", cnnAccounting)
        cmdCInsert.Parameters.AddWithValue("@CName", txtCName.Text.Trim)
        If Me.Tag = "Update" Then
            cmdCInsert.CommandText += " and ID<>@ID"
            cmdCInsert.Parameters.AddWithValue("@ID", txtID.Text)
        End If
        If Val(cmdCInsert.ExecuteScalar.ToString) > 0 Then
            MsgBox("صندوقی بااین نام قبلا تعریف شده است", MsgBoxStyle.Critical, "حسابداری فارس")
            txtCName.Focus()
            cmdCInsert.Dispose()
            Exit Sub
        End If
        '-----------------------------------------------------------------
        If Me.Tag = "Update" Then
            ' A result below 1 leaves the form open with nothing changed in the grid.
            If stpCash(Enums.TriAction.Update, CLng(txtCode.Text.Replace(",", "")), txtCName.Text.Trim, txtDescription.Text.Trim, CLng(txtID.Text)) < 1 Then Exit Sub
        Else
            ' Insert passes 0 as the ID; the returned value becomes the new record's ID, and a
            ' value below 1 stops here.
            txtID.Text = stpCash(Enums.TriAction.Insert, CLng(txtCode.Text.Replace(",", "")), txtCName.Text.Trim, txtDescription.Text.Trim, 0)
            If Val(txtID.Text) < 1 Then Exit Sub
        End If
        '--------------------------------
        If Me.Tag = "Insert" Then
            If frmCash.Created Then
                ' Values follow the grid's column order: row number, code, name, zero amount,
                ' description, ID.
                frmCash.dgv.Rows.Insert(frmCash.dgv.RowCount, New Object() {frmCash.dgv.RowCount + 1, CLng(Val(txtCode.Text.Replace(",", ""))), txtCName.Text.Trim, Val(0), txtDescription.Text.Trim, CLng(Val(txtID.Text))})
            End If
            InsertToLog(" ثبت صندوق " & txtCName.Text.Trim, 7)
            '----------------------------------------
            For Each Ctrl In Me.Controls
                If TypeOf Ctrl Is TextBoxBase Then Ctrl.Clear()
            Next
            txtCode.Text = MaxCode("Cash", cnnAccounting)
            txtCode.Focus()
        Else
            Dim I As Integer = frmCash.dgv.SelectedRows(0).Index
            ' The edited row is inserted just after the old one and carries the old Amount. The
            ' old row's Amount is then subtracted from txtSum, and the old row is removed.
            frmCash.dgv.Rows.Insert(I + 1, New Object() {I + 1, CLng(Val(txtCode.Text.Replace(",", ""))), txtCName.Text.Trim, frmCash.dgv.Rows(I).Cells("Amount").Value, txtDescription.Text.Trim, txtID.Text})
            frmCash.txtSum.Text = Val(frmCash.txtSum.Text.Replace(",", "")) - Val(frmCash.dgv.Rows(I).Cells("Amount").Value.ToString.Replace(",", ""))
            frmCash.dgv.Rows.RemoveAt(I)
            Me.Close()
        End If

        If Me.Tag = "Update" Then
            InsertToLog(" ویرایش صندوق " & txtCName.Text.Trim, 7)
        End If
    End Sub

    Private Sub txtCName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCName.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus, txtID.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    '-------------------------------------------------------------------------------
    Private Sub txtCName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCName.KeyPress
        ' Passing the parent container lets FocusNextControl move focus within it based on the
        ' pressed key.
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress, txtID.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    '---------------------------------------------
    Private Sub frmCInsert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me)

    End Sub

    Private Sub txtCode_TextChanged(sender As Object, e As EventArgs) Handles txtCode.TextChanged
        ' Formatting may add commas, which is why every read of txtCode strips them first.
        FormatCur(sender)
    End Sub
End Class
