Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Records a capital entry of a person (one Money row). Capital brought in is stored negative
''' (it reads as a receipt) and capital taken out positive, as frmDocInsert reads Money rows.
''' On its own (InDoc False) the entry is a document of its own (Sanad DID -6, its Money row and
''' SHistory link); the cash side is then entered in frmDocInsert, which leaves out the row whose ID
''' is in txtID while this form is open. Opened by frmDocInsert (InDoc True) the entry is one row of
''' the voucher being edited there, written under its SanadID and added to its grid.
''' The caller sets Tag first; "Update" edits the row selected in frmDocInsert.
''' </summary>
Public Class frmMInsert
    Dim ds As New DataSet
    Dim InDoc As Boolean

    Friend Sub MeIni(ByVal InDoc As Boolean)
        If Not CYear Then Exit Sub
        Me.InDoc = InDoc
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("ID")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "ID", True)
        cboAmaliat.SelectedIndex = 0
        If InDoc Then
            txtSanadID.Text = frmDocInsert.txtSanadID.Text
            mskIDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate
            mskIDate.Enabled = False
            If Me.Tag = "Update" Then
                With frmDocInsert.dgv.SelectedRows(0)
                    If .Cells("Amount").Value > 0 Then cboAmaliat.SelectedIndex = 1
                    txtAmount.Text = Math.Abs(Val(Convert.ToString(.Cells("Amount").Value)))
                    cboPName.SelectedValue = .Cells("PID").Value
                    txtDescription.Text = Convert.ToString(.Cells("Description").Value)
                    txtID.Text = Convert.ToString(.Cells("MID").Value)
                End With
            Else
                If Val(frmDocInsert.cboPName.SelectedValue) > 0 Then cboPName.SelectedValue = frmDocInsert.cboPName.SelectedValue
                ' The voucher's remainder is offered; a positive remainder is balanced by capital
                ' brought in (a negative row), any other by capital taken out.
                txtAmount.Text = frmDocInsert.txtMandeh.Text.Replace("-", "")
                If Val(frmDocInsert.txtMandeh.Text.Replace(",", "")) < 0 Then cboAmaliat.SelectedIndex = 1
                txtDescription.Text = frmDocInsert.txtDescription.Text
            End If
        Else
            mskIDate.SelectedDate = frmMain.lblNow.Text
        End If
        If Me.Tag = "Update" Then Me.Text = "اصلاح سرمایه" Else Me.Text = "ثبت سرمایه"
        Using Me
            ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not CheckDate(mskIDate) Then Exit Sub
        If cboPName.SelectedValue Is Nothing Then
            MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboPName.Focus()
            Exit Sub
        End If
        Dim Amount As Double = Val(txtAmount.Text.Replace(",", ""))
        If Amount <= 0 Then
            MsgBox("مبلغ وارد شده مساوي صفر است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            txtAmount.Focus()
            Exit Sub
        End If
        ' Capital brought in (a receipt) is stored negative.
        If cboAmaliat.SelectedIndex = 0 Then Amount *= -1
        Dim PID As Long = cboPName.SelectedValue
        Dim Description As String = txtDescription.Text.Trim
        Dim Amaliaat As String = IIf(Amount < 0, "دریافت", "پرداخت")

        If InDoc Then
            If Me.Tag = "Update" Then
                If stpMoney(Enums.TriAction.Update, Val(txtSanadID.Text), PID, Amount, Description, Val(txtID.Text), True) < 1 Then Exit Sub
                InsertToLog("ویرایش سرمایه به شماره سند " & txtSanadID.Text, 14)
                Dim n As Integer = frmDocInsert.dgv.SelectedRows(0).Index
                ' As in the other row dialogs: a saved row of a voucher being edited is hidden and
                ' marked Update with a "New" row below it; otherwise the row is replaced.
                If frmDocInsert.Tag = "Update" AndAlso frmDocInsert.dgv.Rows(n).Cells("RState").Value = String.Empty Then
                    frmDocInsert.dgv.Rows(n).Cells("RState").Value = "Update"
                    frmDocInsert.dgv.Rows(n).Visible = False
                    frmDocInsert.dgvRowAdd(n + 1, Amount, Amaliaat, "سرمایه", PID, String.Empty, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Val(txtID.Text), Description, "New")
                    frmDocInsert.dgv.Rows(n + 1).Selected = True
                Else
                    frmDocInsert.dgvRowAdd(n + 1, Amount, Amaliaat, "سرمایه", PID, String.Empty, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Val(txtID.Text), Description, frmDocInsert.dgv.Rows(n).Cells("RState").Value)
                    frmDocInsert.dgv.Rows.RemoveAt(n)
                End If
            Else
                txtID.Text = stpMoney(Enums.TriAction.Insert, Val(txtSanadID.Text), PID, Amount, Description, 0, True)
                If Val(txtID.Text) < 1 Then Exit Sub
                InsertToLog("ثبت سرمایه به شماره سند " & txtSanadID.Text, 14)
                If stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), MID:=Val(txtID.Text)) < 1 Then Exit Sub
                frmDocInsert.dgvRowAdd(frmDocInsert.dgv.RowCount, Amount, Amaliaat, "سرمایه", PID, String.Empty, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Val(txtID.Text), Description, "Delete")
            End If
            btnClose.PerformClick()
            Exit Sub
        End If

        ' A capital document of its own (DID -6).
        txtSanadID.Text = stpD(Enums.TriAction.Insert, mskIDate.SelectedDate, PID, String.Empty, Description, -6, -1, 0, True)
        If Val(txtSanadID.Text) < 1 Then Exit Sub
        txtID.Text = stpMoney(Enums.TriAction.Insert, Val(txtSanadID.Text), PID, Amount, Description, 0, True)
        If Val(txtID.Text) < 1 Then
            ' The empty document is removed again.
            stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, Val(txtSanadID.Text), False)
            Exit Sub
        End If
        If stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), MID:=Val(txtID.Text)) < 1 Then Exit Sub
        InsertToLog("ثبت سرمایه به شماره سند " & txtSanadID.Text, 14)
        ' The cash side of the document starts with the whole amount as its remainder.
        frmDocInsert.MeIni(Me, Val(txtSanadID.Text), mskIDate.SelectedDate, CULng(ds.Tables("PName").Rows.Find(PID)("Code")), cboPName.Text, Description, "Insert", -6, Amount)
        Me.Close()
    End Sub

    Private Sub frmMInsert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtAmount.GotFocus, txtDescription.GotFocus, cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress, cboAmaliat.KeyPress, cboPName.KeyPress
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

    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        cboPName.Text = cboPName.Text.Trim
        If String.IsNullOrWhiteSpace(cboPName.Text) Then cboPName.SelectedIndex = -1
    End Sub
End Class
