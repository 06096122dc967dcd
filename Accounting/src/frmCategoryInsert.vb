' A modal dialog that adds or edits a row in the GCategory table. A Tag of "Update" selects edit
' mode and any other value inserts. MeIni must open it: it runs two gate checks, fills the fields
' from the row selected in frmCategory's grid when editing, and then shows the form modally.
' btnOK_Click validates the name, rejects duplicates with a count query, saves through
' stpGCategory, then mirrors the change into frmCategory's grid and writes a log entry.
Option Compare Text
Imports System.Data.SqlClient
Public Class frmCategoryInsert
    Dim cmdCInsert As SqlCommand
    Friend Sub MeIni()
        If Not IxneVio.CYear Then Return
        If Tag = "Update" Then
            If Not IxneVio.RCheck(IxneVio.CurrentUser_Value, 1002, True) Then Return
        Else
            If Not IxneVio.RCheck(IxneVio.CurrentUser_Value, 1001, True) Then Return
        End If
        If Tag = "Update" Then
            ' Each text box is filled from the grid column named after its name minus the first
            ' three characters. For example, txtCName reads column CName, so every text box needs
            ' a matching column or the Cells lookup fails.
            For Each c In Me.Controls
                If TypeOf c Is TextBoxBase Then _
                    c.Text =
                    frmCategory.dgv.SelectedRows(0).Cells(c.Name.Substring(3)).Value.ToString
            Next
            Text = "اصلاح دسته بندی"
            ' The grid keeps the color as a signed ARGB integer, the same form that Button1_Click
            ' writes into txtColor.
            lblcolor.BackColor = Color.FromArgb(CInt(frmCategory.dgv.SelectedRows(0).Cells("ColorRgb").Value))
        End If
        ' Using disposes the form as soon as the modal dialog returns.
        Using Me
            ShowDialog()
        End Using

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' This check applies only when strV is longer than 20 characters. In that case the 21st
        ' character must be "1", or the save is refused.
        If strV.ToString.Length > 20 AndAlso strV.PadRight(20, "0").Substring(20, 1) <> "1" Then
            MsgBox(".برای استفاده از این امکان باید بسته مخصوص به آن را خریداری کنید" & vbCrLf & "برای اطلاعات بیشتر با شرکت نمونه افزار به شماره  12 34 56 78 - 000 و یا همراه 0000 000 0900  تماس بگیرید", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Critical, "حسابداری نمونه")
            Return
        End If
        If txtCName.Text.Trim = "" Then
            MsgBox("نام دسته بندی وارد نشده است", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Critical, "حسابداری نمونه")
            txtCName.Focus()
            Return
        End If
        ' Counts categories that already carry this name. In update mode the clause added below
        ' excludes the edited row, so keeping its own name is not a duplicate.
        cmdCInsert = New SqlCommand("select count(ID) from GCategory where CName=@CName", cnnAccounting)
        cmdCInsert.Parameters.AddWithValue("@CName", txtCName.Text.Trim)
        If Tag = "Update" Then
            cmdCInsert.CommandText &= " and ID <>@ID"
            cmdCInsert.Parameters.AddWithValue("@ID", txtID.Text)
        End If
        If Val(cmdCInsert.ExecuteScalar.ToString) > 0 Then
            MsgBox("دسته بندی بااین نام قبلا تعریف شده است", MsgBoxStyle.Critical, "حسابداری نمونه")
            txtCName.Focus()
            cmdCInsert.Dispose()

            Return
        End If
        If Tag = "Update" Then
            ' A result below 1 from stpGCategory counts as failure and stops the save. In insert
            ' mode the result becomes the new ID.
            If stpGCategory(Enums.TriAction.Update, txtCName.Text.Trim, txtColor.Text.Trim, txtID.Text, True) < 1 Then Return
        Else
            txtID.Text = stpGCategory(Enums.TriAction.Insert, txtCName.Text.Trim, txtColor.Text.Trim, 0, True)
            If Val(txtID.Text) < 1 Then Return
        End If

        ' The new row is appended only while the list form is open. Its first cell is the next
        ' 1-based row number, and its empty third cell shows the chosen color.
        If Tag = "Insert" Then
            If frmCategory.Created Then
                frmCategory.dgv.Rows.Add(frmCategory.dgv.RowCount + 1, txtCName.Text.Trim, "", txtID.Text,
                                        txtColor.Text.Trim)
                frmCategory.dgv.Rows(frmCategory.dgv.RowCount - 1).Cells(2).Style.BackColor =
                    Color.FromArgb(CInt(Val(txtColor.Text.Trim)))
            End If
            InsertToLog(" ثبت دسته بندی " & txtCName.Text.Trim, Log_Type.Category)
            ' Clearing the text boxes leaves the dialog open for the next entry.
            For Each c In Me.Controls
                If TypeOf c Is TextBoxBase Then c.Clear()
            Next
        Else
            ' The edited row is inserted just after the original and the original is then removed,
            ' so it takes the same place. With index 3 the new row goes to 4 and shifts back to 3,
            ' and its number cell reads 4.
            Dim rwIndex As Integer = frmCategory.dgv.SelectedRows(0).Index
            frmCategory.dgv.Rows.Insert(rwIndex + 1, rwIndex + 1, txtCName.Text.Trim, "", txtID.Text,
                                    txtColor.Text.Trim)
            frmCategory.dgv.Rows(rwIndex + 1).Cells(2).Style.BackColor = Color.FromArgb(CInt(Val(txtColor.Text.Trim)))
            frmCategory.dgv.Rows.RemoveAt(rwIndex)

            Close()
        End If
        If Tag = "Update" Then InsertToLog(" ویرایش دسته بندی " & txtCName.Text.Trim, Log_Type.Category)
    End Sub

    Private Sub txtCName_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCName.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtCName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCName.KeyPress

        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub frmCategoryInsert_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles _
        Me.FormClosed
        FormSettings(Me, True, 0)
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        FormatCur(sender, True, True)
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblcolor.BackColor = ColorDialog1.Color
            ' Storing the color as a ToArgb string lets the save path and the grid rebuild it with
            ' Val and Color.FromArgb.
            txtColor.Text = ColorDialog1.Color.ToArgb.ToString()
        End If
        ColorDialog1.Dispose()
    End Sub
End Class
