Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' A rental contract (one Rental row: date, owner, lodger and line number). With Tag "Update" the
''' row selected in frmRentals is edited; otherwise a new contract is entered, and the form stays
''' open, cleared, for the next one. Saved rows are shown in frmRentals when it is open.
''' </summary>
Public Class frmRental

    Friend Sub MeIni()
        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        If Me.Tag = "Update" AndAlso frmRentals.Created AndAlso frmRentals.dgv.SelectedRows.Count > 0 Then
            With frmRentals.dgv.SelectedRows(0)
                mskIDate.SelectedDate = .Cells("IDate").Value.ToString
                txtOwner.Text = .Cells("Owner").Value.ToString
                txtLodger.Text = .Cells("Lodger").Value.ToString
                txtSIMNo.Text = .Cells("SIMNo").Value.ToString
                txtID.Text = .Cells("ID").Value.ToString
            End With
            Me.Text = "اصلاح اجاره نامه"
        Else
            Me.Tag = "Insert"
            ClearFields()
            Me.Text = "اجاره نامه جدید"
        End If
        Me.Show()
        txtOwner.Focus()
    End Sub

    Private Sub ClearFields()
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is TextBoxBase Then ctl.Text = String.Empty
        Next
        mskIDate.SelectedDate = frmMain.lblNow.Text
    End Sub

    Private Sub frmRental_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormSettings(Me, True, 0)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CYear Then Exit Sub
        If Not CheckDate(mskIDate) Then Exit Sub
        If txtOwner.Text.Trim = "" Then
            MsgBox("نام مالک وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtOwner.Focus()
            Exit Sub
        End If
        If txtLodger.Text.Trim = "" Then
            MsgBox("نام مستاجر وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtLodger.Focus()
            Exit Sub
        End If

        ' Only a loaded row is updated; frmRentals can set Tag on an open, empty form.
        Dim Update As Boolean = (Me.Tag = "Update" AndAlso Val(txtID.Text) > 0)
        Try
            Using cmd As New SqlCommand(String.Empty, cnnAccounting)
                If Update Then
                    cmd.CommandText = "update Rental set IDate=@IDate,Owner=@Owner,Lodger=@Lodger,SIMNo=@SIMNo where ID=@ID"
                    cmd.Parameters.AddWithValue("@ID", Val(txtID.Text))
                Else
                    cmd.CommandText = "insert into Rental(IDate,Owner,Lodger,SIMNo) values(@IDate,@Owner,@Lodger,@SIMNo);select SCOPE_IDENTITY()"
                End If
                cmd.Parameters.AddWithValue("@IDate", mskIDate.SelectedDate)
                cmd.Parameters.AddWithValue("@Owner", txtOwner.Text.Trim)
                cmd.Parameters.AddWithValue("@Lodger", txtLodger.Text.Trim)
                cmd.Parameters.AddWithValue("@SIMNo", txtSIMNo.Text.Trim)
                ' An edit of a row another user deleted changes nothing.
                If Not Update Then
                    txtID.Text = cmd.ExecuteScalar.ToString
                ElseIf cmd.ExecuteNonQuery() < 1 Then
                    MsgBox("امکان اصلاح این ردیف وجود ندارد" & vbCrLf & "این ردیف توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Exit Sub
                End If
            End Using
        Catch ex As SqlException
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "اطلاعات ثبت نشد" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, ex.Number)
            Exit Sub
        End Try

        Dim vals As Object() = {0, mskIDate.SelectedDate, txtOwner.Text.Trim, txtLodger.Text.Trim, txtSIMNo.Text.Trim, CLng(Val(txtID.Text))}
        If Update Then
            InsertToLog(" ویرایش اجاره نامه سریال " & txtID.Text, 13)
            ' The list row being edited is replaced in place; its row number stays.
            If frmRentals.Created Then
                For Each r As DataGridViewRow In frmRentals.dgv.Rows
                    If Val(r.Cells("ID").Value.ToString) = Val(txtID.Text) Then
                        vals(0) = r.Cells("RadifNo").Value
                        r.SetValues(vals)
                        Exit For
                    End If
                Next
            End If
            Me.Close()
        Else
            InsertToLog(" ثبت اجاره نامه سریال " & txtID.Text, 13)
            If frmRentals.Created Then
                vals(0) = frmRentals.dgv.RowCount + 1
                frmRentals.dgv.Rows.Add(vals)
            End If
            ClearFields()
            txtOwner.Focus()
        End If
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtOwner.GotFocus, txtLodger.GotFocus, txtSIMNo.GotFocus
        Sel(sender)
    End Sub

    Private Sub txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOwner.KeyPress, txtLodger.KeyPress, txtSIMNo.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub mskIDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskIDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
