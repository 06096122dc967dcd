Option Compare Text
Imports System.Data.SqlClient

''' <summary>
''' Receives from or pays to a person (settlement). The entry is a Sanad with DID -5 holding the
''' person's Credit row (a receipt is stored negative, a payment positive, as frmEqulize reads
''' them) and its SHistory link; the cash, cheque or bank side is then entered in frmDocInsert,
''' which leaves out the Credit rows while this form is open.
''' The caller sets Tag first: "Insert" with the person's Code (0 for none), or "Update" to edit
''' the row selected in frmEqulize.
''' </summary>
Public Class frmEqInsert
    Dim ds As New DataSet
    ' An edit's amount as stored before it: the voucher of an edit opens with the change.
    Dim OldAmount As Double

    Friend Sub MeIni(ByVal PCode As Long)
        If Not CYear Then Exit Sub
        If Me.Tag = "Update" Then
            If Not RCheck(CurrentUser_Value, 802) Then Exit Sub
        Else
            If Not RCheck(CurrentUser_Value, 801) Then Exit Sub
        End If
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then Exit Sub
        ' Code is the key that the callers pass and the combo's value.
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("Code")}
        RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        cboAmaliat.SelectedIndex = 0
        If Me.Tag = "Update" Then
            With frmEqulize.dgv.SelectedRows(0)
                txtSanadID.Text = .Cells("SanadID").Value.ToString
                txtID.Text = .Cells("ID").Value.ToString
                mskIDate.SelectedDate = .Cells("IDate").Value.ToString
                ' The list shows amounts with their sign flipped, so a shown negative is a
                ' payment.
                If Val(.Cells("Amount").Value.ToString.Replace(",", "")) < 0 Then cboAmaliat.SelectedIndex = 1
                txtAmount.Text = Math.Abs(Val(.Cells("Amount").Value.ToString.Replace(",", "")))
                OldAmount = -Val(.Cells("Amount").Value.ToString.Replace(",", ""))
                txtDescription.Text = .Cells("Description").Value.ToString
                Dim r As DataRow() = ds.Tables("PName").Select("ID=" & Val(.Cells("PID").Value.ToString))
                If r.Length > 0 Then cboPName.SelectedValue = r(0)("Code")
            End With
            Me.Text = "اصلاح دریافت و پرداخت"
        Else
            mskIDate.SelectedDate = frmMain.lblNow.Text
            If PCode > 0 Then cboPName.SelectedValue = PCode
            Me.Text = "دریافت و پرداخت"
        End If
        ShowBedBes()
        Using Me
            ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the person's balance up to the date: positive is owed by the person, negative owed to
    ''' the person. A new entry offers the amount that settles it.
    ''' </summary>
    Private Sub ShowBedBes()
        txtBedBes.Clear()
        If cboPName.ValueMember = "" OrElse cboPName.SelectedValue Is Nothing Then Exit Sub
        Dim Balance As Object = Nothing
        Using cmd As New SqlCommand("select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where IDate<=@IDate and Credit.PID=@PID and Credit.ID<>@ID", cnnAccounting)
            cmd.Parameters.AddWithValue("@IDate", mskIDate.SelectedDate)
            cmd.Parameters.AddWithValue("@PID", ds.Tables("PName").Rows.Find(cboPName.SelectedValue)("ID"))
            cmd.Parameters.AddWithValue("@ID", Val(txtID.Text))
            Balance = cmd.ExecuteScalar
        End Using
        If IsNothing(Balance) OrElse IsDBNull(Balance) Then Balance = 0
        txtBedBes.Text = Balance
        If Me.Tag <> "Update" Then
            ' A debtor settles by paying in (a receipt), a creditor is paid.
            cboAmaliat.SelectedIndex = IIf(Balance < 0, 1, 0)
            txtAmount.Text = Math.Abs(Balance)
        End If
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
        ' A receipt lowers what the person owes, so it is stored negative.
        If cboAmaliat.SelectedIndex = 0 Then Amount *= -1
        Dim PCode As Long = cboPName.SelectedValue
        Dim PID As Long = ds.Tables("PName").Rows.Find(PCode)("ID")
        Dim Description As String = txtDescription.Text.Trim

        If Me.Tag = "Update" Then
            If stpD(Enums.TriAction.Update, mskIDate.SelectedDate, PID, String.Empty, Description, -5, -1, Val(txtSanadID.Text), True) < 1 Then Exit Sub
            If stpCredit(Enums.TriAction.Update, Val(txtSanadID.Text), PID, Amount, mskIDate.SelectedDate, Description, False, Val(txtID.Text), True) < 1 Then Exit Sub
            InsertToLog("ویرایش دریافت و پرداخت به شماره سند " & txtSanadID.Text, 15)
        Else
            txtSanadID.Text = stpD(Enums.TriAction.Insert, mskIDate.SelectedDate, PID, String.Empty, Description, -5, -1, 0, True)
            If Val(txtSanadID.Text) < 1 Then Exit Sub
            ' A settlement has no due date, so its Credit row is not active.
            txtID.Text = stpCredit(Enums.TriAction.Insert, Val(txtSanadID.Text), PID, Amount, mskIDate.SelectedDate, Description, False, 0, True)
            If Val(txtID.Text) < 1 Then
                ' The empty document is removed again.
                stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, Val(txtSanadID.Text), False)
                Exit Sub
            End If
            If stpSHistory(cnnAccounting, Enums.TriAction.Insert, Val(txtSanadID.Text), CrID:=Val(txtID.Text)) < 1 Then Exit Sub
            InsertToLog("ثبت دریافت و پرداخت به شماره سند " & txtSanadID.Text, 15)
        End If
        ShowInList(PID, Amount)
        ' The cash, cheque or bank side. A new document starts with the person's amount as its
        ' remainder, an edited one with the change, as its saved rows are already counted.
        frmDocInsert.MeIni(Me, Val(txtSanadID.Text), mskIDate.SelectedDate, CULng(PCode), cboPName.Text, Description, IIf(Me.Tag = "Update", "Update", "Insert"), -5, IIf(Me.Tag = "Update", Amount - OldAmount, Amount))
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the entry in frmEqulize: an edit replaces the selected row, a new entry is added.
    ''' The list shows amounts with their sign flipped.
    ''' </summary>
    Private Sub ShowInList(ByVal PID As Long, ByVal Amount As Double)
        If Not frmEqulize.Created Then Exit Sub
        Dim vals As Object() = {0, IIf(Amount > 0, "پرداخت", "دریافت"), CLng(Val(txtSanadID.Text)), mskIDate.SelectedDate, PID, cboPName.Text, Amount * -1, txtDescription.Text.Trim, CLng(Val(txtID.Text)), -5}
        If Me.Tag = "Update" Then
            Dim i As Integer = frmEqulize.dgv.SelectedRows(0).Index
            vals(0) = i + 1
            frmEqulize.dgv.Rows.Insert(i + 1, vals)
            frmEqulize.dgv.Rows.RemoveAt(i)
        Else
            vals(0) = frmEqulize.dgv.RowCount + 1
            frmEqulize.dgv.Rows.Insert(frmEqulize.dgv.RowCount, vals)
        End If
    End Sub

    Private Sub frmEqInsert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub cboPName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboPName.SelectionChangeCommitted
        ShowBedBes()
    End Sub

    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Numeric text is taken as a person's Code.
        If cboPName.SelectedValue Is Nothing AndAlso IsNumeric(cboPName.Text.Trim) Then
            Dim c = cboPName.Text.Trim
            cboPName.SelectedValue = CLng(Val(c))
            If cboPName.SelectedValue Is Nothing Then cboPName.Text = c
        End If
        ShowBedBes()
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_Leave(sender As Object, e As EventArgs) Handles cboPName.Leave
        cboPName.Text = cboPName.Text.Trim
        If String.IsNullOrWhiteSpace(cboPName.Text) Then cboPName.SelectedIndex = -1
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtAmount.GotFocus, txtDescription.GotFocus, cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub ctl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress, cboAmaliat.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        FocusNextControl(sender.Parent, sender, e)
        TextBoxFiltering("0123456789.", e)
    End Sub

    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged, txtBedBes.TextChanged
        FormatCur(sender, False, sender Is txtAmount)
    End Sub

    Private Sub mskIDate_KeyDown(sender As Object, e As KeyEventArgs) Handles mskIDate.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
