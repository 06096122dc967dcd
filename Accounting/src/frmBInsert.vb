' Shows a modal dialog for adding a bank record or editing the one selected in frmBank's grid,
' depending on whether Tag is "Update". MeIni checks permissions, fills the fields and shows the
' dialog, and btnOK_Click then validates, saves through stpBank and mirrors the change into
' frmBank's grid. Option Compare Text makes every Tag comparison case-insensitive.
Option Compare Text
Imports System.Data.SqlClient

Public Class frmBInsert
    Private cmdBInsert As SqlCommand


    Friend Sub MeIni()
        ' Both permission checks and the dialog itself are skipped when CYear is False. Update
        ' mode needs right 3002, insert mode needs 3001.
        If (CYear = False) Then Return
        If Tag = "Update" Then
            If Not RCheck(CurrentUser_Value, 3002, True) Then Return
        Else
            If Not RCheck(CurrentUser_Value, 3001, True) Then Return
        End If

        If Tag = "Update" Then
            For Each p In Controls
                If TypeOf (p) Is TextBoxBase Then
                    ' The grid column is the control name minus its three-letter prefix, so
                    ' txtBName reads "BName" and mskPosIP reads "PosIP". Every TextBoxBase on the
                    ' form, masked boxes included, needs a matching column.
                    p.Text = frmBank.dgv.SelectedRows(0).Cells(p.Name.Substring(3)).Value
                End If
            Next
            cmbPosType.Text = frmBank.dgv.SelectedRows(0).Cells("PosType").Value.ToString
            Text = "اصلاح بانک"
        Else
            txtCode.Text = MaxCode("Bank", cnnAccounting, 0)
        End If

        InsertToLog("مشاهده ی  " & Text, 6)
        ' The form is disposed as soon as the modal dialog closes.
        Using Me
            Me.ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If String.IsNullOrWhiteSpace(txtBName.Text) Then
            MsgBox("نام بانک وارد نشده است", MsgBoxStyle.MsgBoxRight + MsgBoxStyle.Critical, "حسابداری فارس")
            txtBName.Focus()
            Return
        End If

        Dim n
        Using cmd = New SqlCommand()
            cmd.CommandText = "select count(*) from Bank where BName=@BName"
            cmd.Parameters.AddWithValue("@BName", txtBName.Text.Trim)
            If Tag = "Update" Then
                ' In update mode the record's own row is excluded, so keeping the same name is not
                ' counted as a duplicate.
                cmd.CommandText &= " AND ID<>@ID"
                cmd.Parameters.AddWithValue("@ID", txtID.Text)
            End If
            cmd.Connection = cnnAccounting
            n = cmd.ExecuteScalar
        End Using
        ' A missing or DBNull result is treated as zero matches.
        If IsNothing(n) Or IsDBNull(n) Then n = 0

        Dim act As Enums.TriAction
        If n > 0 Then
            MsgBox("نام بانک' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری فارس")
            txtCode.Focus()
            Return
        End If
        ' An empty port is stored as 0 rather than rejected.
        If txtPort.Text.Trim = "" Then
            txtPort.Text = "0"
        End If
        Dim port As Integer
        If Not Integer.TryParse(txtPort.Text.Trim, port) Then
            MsgBox("پورت وارد شده معتبر نیست", MsgBoxStyle.MsgBoxRight + MsgBoxStyle.Critical, "حسابداری فارس")
            txtPort.Focus()
            Return
        End If
        If Tag = "Update" Then
            act = Enums.TriAction.Update
            ' Commas are stripped from the code because txtCode's TextChanged handler reformats it
            ' through FormatCur. An update that reports fewer than one affected row leaves the
            ' dialog open and the grid unchanged.
            If stpBank(act, txtCode.Text.Replace(",", ""), txtBName.Text.Trim, txtAccountNo.Text.Trim, txtAccountType.Text.Trim, txtDescription.Text.Trim, mskPosIP.Text, CInt(txtPort.Text.Trim), cmbPosType.SelectedIndex, txtID.Text, True) < 1 Then Return
        Else
            act = Enums.TriAction.Insert
            ' For an insert, stpBank returns the new ID, and a value below 1 stops the rest of the
            ' method.
            txtID.Text = stpBank(act, txtCode.Text.Replace(",", ""), txtBName.Text.Trim, txtAccountNo.Text.Trim, txtAccountType.Text.Trim, txtDescription.Text.Trim, mskPosIP.Text, CInt(txtPort.Text.Trim), cmbPosType.SelectedIndex, 0, True)
            If Val(txtID.Text) < 1 Then Return
        End If

        If Tag = "Insert" Then
            If frmBank.Created = True Then
                ' The grid is updated only when frmBank is open. The row number is RowCount+1, and
                ' Amount and RAmount start at 0.
                frmBank.dgv.Rows.Insert(frmBank.dgv.RowCount, frmBank.dgv.RowCount + 1, CLng(Val(txtCode.Text.Replace(",", ""))), txtBName.Text.Trim, txtAccountNo.Text.Trim, txtAccountType.Text.Trim, Val(0), Val(0), txtDescription.Text.Trim, mskPosIP.Text, CLng(Val(txtID.Text)), cmbPosType.Text, txtPort.Text.Trim)
            End If
            InsertToLog("ثبت بانک " & txtBName.Text.Trim, 6)
            ' Clearing also empties txtID and txtPort. cmbPosType is not a TextBoxBase, so it is
            ' reset separately before a fresh code is loaded for the next entry.
            For Each p In Controls
                If TypeOf (p) Is TextBoxBase Then
                    p.Clear()
                End If
            Next
            cmbPosType.Text = ""
            txtCode.Text = MaxCode("Bank", cnnAccounting, 0)
            txtCode.Focus()
        Else
            '------- Update Rows of dgv --------
            Dim c = frmBank.dgv.SelectedRows(0).Index
            ' The edited row goes in at c+1, so once row c is removed below it lands back at index
            ' c. Amount and RAmount are copied from the old row.
            frmBank.dgv.Rows.Insert(c + 1, c + 1, CLng(txtCode.Text.Replace(",", "")), txtBName.Text.Trim, txtAccountNo.Text.Trim, txtAccountType.Text.Trim, frmBank.dgv.Rows(c).Cells("Amount").Value, frmBank.dgv.Rows(c).Cells("RAmount").Value, txtDescription.Text.Trim, mskPosIP.Text, CLng(Val(txtID.Text)), cmbPosType.Text, txtPort.Text.Trim())
            ' The totals read row c, so these two lines must run before RemoveAt. For example, a
            ' total of 1,000 with 300 in the row becomes 700.
            frmBank.txtAmount.Text = Val(frmBank.txtAmount.Text.Replace(",", "")) - Val(frmBank.dgv.Rows(c).Cells("Amount").Value.ToString.Replace(",", ""))
            frmBank.txtRAmount.Text = Val(frmBank.txtRAmount.Text.Replace(",", "")) - Val(frmBank.dgv.Rows(c).Cells("RAmount").Value.ToString.Replace(",", ""))
            frmBank.dgv.Rows.RemoveAt(c)
            ' Closing the dialog ends ShowDialog in MeIni, which then disposes the form.
            btnClose.PerformClick()
            InsertToLog("ویرایش بانک " & txtBName.Text.Trim, 6)
        End If
    End Sub

    Private Sub txtAccountNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNo.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtAccountType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountType.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtBName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBName.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtAccountNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAccountNo.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtAccountType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAccountType.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtBName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Unlike the other fields, these two are wired to KeyDown, so FocusNextControl receives
    ''' KeyEventArgs here instead of KeyPressEventArgs.
    ''' </summary>
    Private Sub txtDescription_KeyPress(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDescription.KeyDown, mskPosIP.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtCode_TextChanged(sender As Object, e As System.EventArgs) Handles txtCode.TextChanged
        FormatCur(sender, True, True)
    End Sub
End Class
