' Adds or edits one row of the Part table, with the form's Tag choosing the mode: "Insert", or
' anything else for an edit. MeIni must be called to open the form; it stops early unless CYear
' and RCheck pass, then fills the form and shows it modally. btnOK_Click rejects a code or name
' already used by another row, saves through stpPart, writes a log entry and mirrors the change
' into the grid of frmParts. The cmdPtInsert field is rebuilt for each check.
Option Compare Text
Imports System.Data.SqlClient
Public Class frmPtInsert
    Private cmdPtInsert As SqlCommand
    Friend Sub MeIni()
        If CYear = False Then Return
        ' Update checks permission code 20002; every other Tag checks 20001.
        If Me.Tag = "Update" Then
            If RCheck(CurrentUser_Value, 20002, True) = False Then Return
        Else
            If RCheck(CurrentUser_Value, 20001, True) = False Then Return
        End If
        If Me.Tag = "Insert" Then
            txtCode.Text = MaxCode("Part", cnnAccounting, 0)
        Else
            ' Each text box name minus its first three characters names a grid column, so
            ' txtPtName reads column PtName; this also fills txtID, which the edit save needs.
            For Each org As Object In Me.Controls
                If TypeOf org Is TextBoxBase Then
                    org.Text = My.Forms.frmParts.dgv.SelectedRows(0).Cells(org.Name.Substring(3)).Value
                End If
            Next
            Me.Text = "اصلاح بخش"
        End If
        txtCode.Focus()
        ShowDialog()
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Commas are stripped and Val makes the code numeric, so 1,234 is queried as 1234 and a
        ' blank code as 0.
        cmdPtInsert = New SqlCommand("select count(ID) from Part where Code=" & Val(txtCode.Text.Replace(",", "")).ToString, cnnAccounting)
        ' In edit mode the edited row is excluded, so keeping its own code is not counted as a
        ' duplicate.
        If Me.Tag = "Update" Then
            cmdPtInsert.CommandText &= " and ID<>@ID"
            cmdPtInsert.Parameters.AddWithValue("@ID", My.Forms.frmParts.dgv.SelectedRows(0).Cells("ID").Value.ToString)
        End If
        If Val(cmdPtInsert.ExecuteScalar.ToString) > 0 Then
            MsgBox("کد بخش' وارد شده تکراری است '", vbCritical, "حسابداری فارس")
            cmdPtInsert.Dispose()
            txtCode.Focus()
            Exit Sub
        End If
        If txtPtName.Text.Trim = "" Then
            MsgBox("نام بخش وارد نشده است", vbCritical Or vbMsgBoxRight, "حسابداری فارس")
            txtPtName.Focus()
            Exit Sub
        Else
            ' The name check runs only once the code is unique and the name is not blank.
            cmdPtInsert = New SqlCommand("select count(ID) from Part where PtName=@PtName", cnnAccounting)
            cmdPtInsert.Parameters.AddWithValue("@PtName", txtPtName.Text.Trim)
            If Me.Tag = "Update" Then
                cmdPtInsert.CommandText &= " and ID<>@ID"
                cmdPtInsert.Parameters.AddWithValue("@ID", My.Forms.frmParts.dgv.SelectedRows(0).Cells("ID").Value.ToString)
            End If
            If Val(cmdPtInsert.ExecuteScalar.ToString) > 0 Then
                MsgBox("بخشی بااین نام قبلا تعریف شده است", vbCritical, "حسابداری فارس")
                txtPtName.Focus()
                cmdPtInsert.Dispose()
                Exit Sub
            End If
        End If
        If Me.Tag = "Insert" Then
            ' stpPart's result is stored as the new ID; anything below 1 counts as failure and
            ' leaves the form unchanged.
            txtID.Text = stpPart(Enums.TriAction.Insert, txtCode.Text.Replace(",", ""), txtPtName.Text.Trim, txtDescription.Text.Trim, 0, True)
            If Val(txtID.Text) < 1 Then Exit Sub
            InsertToLog("ثبت  بخش " & txtPtName.Text.Trim, 20)
        Else
            ' The edit passes the ID that MeIni loaded from the selected grid row.
            If stpPart(Enums.TriAction.Update, txtCode.Text.Replace(",", ""), txtPtName.Text.Trim, txtDescription.Text.Trim, txtID.Text, True) < 1 Then Exit Sub
            InsertToLog("ویرایش  بخش " & txtPtName.Text.Trim, 20)
        End If
        If Me.Tag = "Insert" Then
            ' The row is appended only if frmParts exists; its cells are a running number, code,
            ' name, description and ID.
            If My.Forms.frmParts.Created = True Then My.Forms.frmParts.dgv.Rows.Add(New Object() {My.Forms.frmParts.dgv.RowCount + 1, CLng(Val(txtCode.Text.Replace(",", ""))), txtPtName.Text.Trim, txtDescription.Text.Trim, CLng(Val(txtID.Text))})
            ' The boxes are cleared and the next code proposed, so further parts can be entered
            ' without reopening the form.
            For Each org As Object In Me.Controls
                If TypeOf org Is TextBoxBase Then
                    org.Clear()
                End If
            Next
            txtCode.Text = IxneVio.MaxCode("Part", cnnAccounting, 0)
            txtPtName.Focus()
        Else
            Dim intRowIndex As Integer = My.Forms.frmParts.dgv.SelectedRows(0).Index
            ' The new values go just below the old row, the old row is removed, and the new row
            ' takes its index; the ID is read from the old row before removal.
            My.Forms.frmParts.dgv.Rows.Insert(intRowIndex + 1, New Object() {intRowIndex + 1, CLng(Val(txtCode.Text.Replace(",", ""))), txtPtName.Text.Trim, txtDescription.Text.Trim, My.Forms.frmParts.dgv.SelectedRows(0).Cells("ID").Value})
            My.Forms.frmParts.dgv.Rows.RemoveAt(intRowIndex)
            SelRow(My.Forms.frmParts.dgv, intRowIndex)
            btnClose.PerformClick()
        End If
    End Sub

    Private Sub txtCode_GotFocus(sender As Object, e As EventArgs) Handles txtCode.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(sender As Object, e As EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtPtName_GotFocus(sender As Object, e As EventArgs) Handles txtPtName.GotFocus
        Sel(sender)
    End Sub


    Private Sub txtPtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPtName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCode.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtCode_TextChanged(sender As Object, e As EventArgs) Handles txtCode.TextChanged
        FormatCur(sender, True, True)
    End Sub

    Private Sub frmPtInsert_HandleDestroyed(sender As Object, e As EventArgs) Handles MyBase.HandleDestroyed
        ' Disposing here means the next My.Forms access builds a fresh form.
        If Not Disposing Then MyBase.Dispose()
    End Sub
End Class
