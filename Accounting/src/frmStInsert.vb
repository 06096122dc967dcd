' Runs a modal dialog for adding or editing a storage record, with the mode set by the form's Tag
' ("Update", otherwise insert). MeIni checks the year and the user's permission, fills the fields
' from the selected row of frmStorage's grid or proposes a new code, and then shows the dialog.
' The OK handler rejects duplicate codes, empty or duplicate names, and invalid or overlapping
' invoice ranges, all against the Storage table on cnnAccounting. It then saves through
' stpStorage, logs the action and mirrors the change in frmStorage's grid. Text comparison makes
' the Tag checks case-insensitive.
Option Compare Text
Imports System.Data.SqlClient

Public Class frmStInsert

    Friend Sub MeIni()
        If CYear = False Then
            Exit Sub
        End If
        If Me.Tag = "Update" Then
            ' Update and insert are checked against different permission numbers; if RCheck
            ' returns False, the dialog never opens.
            If RCheck(CurrentUser_Value, 30002, True) = False Then
                Exit Sub
            End If
        Else
            If RCheck(CurrentUser_Value, 30001, True) = False Then
                Exit Sub
            End If
        End If
        If Me.Tag = "Update" Then
            For Each c As Object In Me.Controls
                If TypeOf c Is TextBoxBase Then
                    ' Each text box fills from the grid column named after the box minus its
                    ' three-character prefix, so txtSName reads column SName; every TextBoxBase on
                    ' the form needs a matching column, and a row must be selected.
                    c.Text = frmStorage.dgv.SelectedRows(0).Cells(c.Name.Substring(3)).Value
                End If
            Next
            Me.Text = "اصلاح انبار"
            txtCode.Focus()
        Else
            txtCode.Text = MaxCode("Storage", cnnAccounting, 0)
        End If
        ' Disposes the form once the modal dialog closes.
        Using Me
            Me.ShowDialog()
        End Using

    End Sub

    Private Sub btnInsertOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim Count As Object = Nothing
        Using cmd As New SqlCommand
            cmd.CommandText = "select Count(ID) from Storage where Code=@Code"
            cmd.Parameters.AddWithValue("@Code", txtCode.Text)
            If Me.Tag = "Update" Then
                ' When editing, the record's own row is excluded so that keeping the same code
                ' does not count as a duplicate.
                cmd.CommandText &= " and ID<>@ID"
                cmd.Parameters.AddWithValue("@ID", txtID.Text)
            End If
            cmd.Connection = cnnAccounting
            Count = cmd.ExecuteScalar
        End Using
        ' A missing or null scalar is treated as zero matches.
        If IsNothing(Count) OrElse IsDBNull(Count) Then Count = 0
        If Count > 0 Then
            MsgBox("کد ' وارد شده تکراری است '", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Title:="حسابداری نمونه")
            txtCode.Focus()
        ElseIf String.IsNullOrWhiteSpace(txtSName.Text) Then
            MsgBox("'نام' وارد نشده است", vbCritical + vbOKOnly + vbMsgBoxRight, Title:="حسابداری نمونه")
            txtSName.Focus()
        Else
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Storage where SName=@SName"
                cmd.Parameters.AddWithValue("@SName", txtSName.Text)
                cmd.Connection = cnnAccounting
                If Me.Tag = "Update" Then
                    cmd.CommandText &= " and ID<>@ID"
                    cmd.Parameters.AddWithValue("@ID", txtID.Text)
                End If
                Count = cmd.ExecuteScalar
            End Using
            If IsNothing(Count) OrElse IsDBNull(Count) Then Count = 0
            If Count > 0 Then
                MsgBox("نام' وارد شده تکراری است '", vbCritical + vbOKOnly, Title:="حسابداری نمونه")
                txtSName.Focus()
            Else

                Dim InvFrom As Object = Val(txtInvCodeFrom.Text)
                Dim InvTo As Object = Val(txtInvCodeTo.Text)
                ' A nonzero start needs an end at least as large, and an end cannot be given
                ' without a start. For example, 100–50 and 0–20 are rejected, and 10 with an empty
                ' end gives 10 > 0 and is rejected. A range of 0–0 means no range and is accepted.
                If InvFrom > InvTo OrElse (InvFrom = 0 AndAlso InvTo <> 0) Then
                    MsgBox("محدوده شماره فاکتور صحیح نیست", vbCritical + vbOKOnly, Title:="حسابداری نمونه")
                    txtInvCodeFrom.Focus()
                Else
                    If InvTo <> 0 Then
                        Using cmd As New SqlCommand
                            ' Two ranges overlap when an endpoint of either one lies inside the
                            ' other. For example, a new 100–200 against a stored 150–300 matches
                            ' because 150 lies between 100 and 200.
                            cmd.CommandText = String.Format("Select Count(*) from Storage where (InvCodeFrom Between {0} And {1} OR InvCodeTo Between {0} And {1} OR {0} Between InvCodeFrom And InvCodeTo OR {1} Between InvCodeFrom And InvCodeTo)", InvFrom, InvTo)
                            If Me.Tag = "Update" Then
                                cmd.CommandText &= " AND ID<>@ID"
                                cmd.Parameters.AddWithValue("@ID", txtID.Text)
                            End If
                            cmd.Connection = cnnAccounting
                            Count = cmd.ExecuteScalar
                        End Using
                        If IsNothing(Count) OrElse IsDBNull(Count) Then Count = 0
                        If Count > 0 Then
                            MsgBox("محدوده شماره فاکتور تکراری است", vbCritical + vbOKOnly, Title:="حسابداری نمونه")
                            txtInvCodeFrom.Focus()
                            Exit Sub
                        End If
                    End If

                    If Me.Tag = "Update" Then
                        ' A result below 1 from stpStorage aborts without logging or touching the
                        ' grid.
                        If stpStorage(Enums.TriAction.Update, txtCode.Text, txtSName.Text, txtDescription.Text, InvFrom, InvTo, txtID.Text, True) < 1 Then
                            Exit Sub
                        Else
                            InsertToLog("ویرایش انبار " & txtSName.Text, Enums.enuLogType.Storage)
                        End If
                    Else
                        ' On insert, stpStorage's return value is stored as the new ID, and values
                        ' below 1 count as failure.
                        txtID.Text = stpStorage(Enums.TriAction.Insert, txtCode.Text, txtSName.Text, txtDescription.Text, InvFrom, InvTo, 0, True)
                        If Val(txtID.Text) < 1 Then
                            Exit Sub
                        Else
                            InsertToLog("ثبت انبار " & txtSName.Text, Enums.enuLogType.Storage)
                        End If
                    End If

                    If Me.Tag = "Insert" Then
                        If frmStorage.Created Then
                            frmStorage.dgvRowAdd(frmStorage.dgv.RowCount, CLng(txtCode.Text), txtSName.Text.Trim, InvFrom, InvTo, txtDescription.Text.Trim, CLng(txtID.Text))
                        End If
                        ' Clearing every text box, including txtID, and proposing the next code
                        ' keeps the dialog open for entering records one after another.
                        For Each c As Object In Me.Controls
                            If TypeOf c Is TextBoxBase Then
                                c.Clear()
                            End If
                        Next

                        txtCode.Text = MaxCode("Storage", cnnAccounting, 0)
                        txtSName.Focus()
                    Else
                        ' The replacement row is added just after the selected one before the old
                        ' row is removed, so the edited row keeps its position in the grid.
                        Dim index = frmStorage.dgv.SelectedRows(0).Index
                        frmStorage.dgvRowAdd(index + 1, CLng(txtCode.Text), txtSName.Text.Trim, InvFrom, InvTo, txtDescription.Text.Trim, CLng(txtID.Text))
                        frmStorage.dgv.Rows.RemoveAt(index)
                        btnClose.PerformClick()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtCode_GotFocus(sender As Object, e As EventArgs) Handles txtCode.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(sender As Object, e As EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtSName_GotFocus(sender As Object, e As EventArgs) Handles txtSName.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtSName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCode.KeyPress
        ' Restricts the code field to the listed digits.
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtTo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInvCodeFrom.KeyPress,
        txtInvCodeTo.KeyPress
        TextBoxFiltering("0123456789", e)
    End Sub
End Class
