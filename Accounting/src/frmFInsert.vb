Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' A deposit to a bank account (a bank slip, "فیش"). The deposit is a document of its own: a Sanad
''' of kind -4 (واریز به حساب), its BHistory row with the positive amount and the SHistory link. The
''' other side of the document (the cash paid in) is then entered in frmDocInsert, opened with this
''' form as its caller: there only cash rows can be added, and while this form is open frmDocInsert
''' leaves the bank rows of the document to it.
''' </summary>
Public Class frmFInsert
    Dim ds As New DataSet

    Friend Sub MeIni()
        If Not CYear Then Exit Sub
        If Not RCheck(CurrentUser_Value, 3004, True) Then Exit Sub
        If Not LoadData("select BName,ID from Bank order by BName", "Bank", ds, cnnAccounting, True) Then Exit Sub
        RefreshDataSource(cboBName, ds.Tables("Bank"), "BName", "ID", True)
        mskIDate.SelectedDate = frmMain.lblNow.Text
        Using Me
            ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskIDate) Then Exit Sub
        If cboBName.SelectedValue Is Nothing Then
            MsgBox("بانک انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboBName.Focus()
            Exit Sub
        End If
        Dim Amount As Double = Val(txtAmount.Text.Replace(",", ""))
        If Amount <= 0 Then
            MsgBox("مبلغ وارد شده مساوي صفر است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtAmount.Focus()
            Exit Sub
        End If
        Dim IDate As String = mskIDate.SelectedDate, Description As String = txtDescription.Text.Trim
        If Description = String.Empty Then Description = "واریز به حساب " & cboBName.Text

        txtSanadID.Text = stpD(Enums.TriAction.Insert, IDate, -1, "", Description, -4, -1, 0, True)
        If Val(txtSanadID.Text) < 1 Then Exit Sub
        txtID.Text = stpBHistory(Enums.TriAction.Insert, Val(txtSanadID.Text), 0, "", txtSerialNo.Text.Trim, Amount, IDate, TriState.False, 0, 0, "", Description, cboBName.SelectedValue, "", -1, 0, True, -1)
        If Val(txtID.Text) < 1 Then
            ' The empty document is removed again.
            stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, Val(txtSanadID.Text), False)
            Exit Sub
        End If
        If stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), BHID:=Val(txtID.Text)) < 1 Then Exit Sub
        InsertToLog("ثبت واریز به حساب " & cboBName.Text & " به شماره سند " & txtSanadID.Text, 6)

        ' The cash paid in: the whole amount is the document's remainder to pay.
        frmDocInsert.MeIni(Me, Val(txtSanadID.Text), IDate, 0, "", Description, "Insert", -4, Amount)
        Me.Close()
    End Sub

    Private Sub frmFInsert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtAmount.GotFocus, txtSerialNo.GotFocus, txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboBName.KeyPress, txtSerialNo.KeyPress, txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub mskIDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskIDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
