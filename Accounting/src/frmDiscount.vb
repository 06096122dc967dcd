' Builds or edits one discount entry for the document open in frmDocInsert. MeIni fills the lists,
' copies the date, document id, person and remaining balance from frmDocInsert or from its
' selected grid row, enables fields by permission and then shows the form modally. btnOK_Click
' saves the entry through stpDiscount, logs it and mirrors the result into frmDocInsert.dgv. The
' percentage in nudDiscount and the amount in txtAmount stay in step through txtAmount.Tag, which
' holds the base amount the percentage is taken of. Option Compare Text makes string tests such as
' Me.Tag = "Update" case-insensitive.
Option Compare Text
Public Class frmDiscount
    ''' <summary>
    ''' Holds the person and part lists that MeIni loads; it is disposed when the form closes.
    ''' </summary>
    Dim ds As New DataSet
    Dim cmd As SqlClient.SqlCommand
    ''' <summary>
    ''' Call this rather than Show, because it loads data and copies values from frmDocInsert before
    ''' it opens the dialog.
    ''' </summary>
    Friend Sub MeIni(Optional ByVal Tax As Object = 0.0)
        ' Returns without showing the form when CYear is False.
        If CYear = False Then Return
        cboAmaliat.SelectedIndex = 0
        cboBabat.DataSource = dsAccounting.Tables("Babat")
        cboBabat.DisplayMember = "Babat"
        cboBabat.ValueMember = "DID"
        cboBabat.SelectedValue = frmDocInsert.cboBabat.SelectedValue
        ' Editing lists inactive persons too, so a saved entry whose person was later deactivated
        ' still resolves; a new entry offers only active persons.
        If Me.Tag = "Update" Then
            If LoadData("select PName,ID from Persons order by PName", "DiscountP", ds, cnnAccounting, True) = False Then Return
        Else
            If LoadData("select PName,ID from Persons where Active=1 order by PName", "DiscountP", ds, cnnAccounting, True) = False Then Return

        End If
        cboPName.DataSource = ds.Tables("DiscountP")
        cboPName.DisplayMember = "PName"
        cboPName.ValueMember = "ID"
        ' Cleared so that no person is preselected unless the document's person id is positive.
        cboPName.SelectedIndex = -1
        If frmDocInsert.cboPName.SelectedValue > 0 Then cboPName.SelectedValue = frmDocInsert.cboPName.SelectedValue
        ' The person can only be changed when the Babat value is -50.
        If cboBabat.SelectedValue <> -50 Then cboPName.Enabled = False

        If LoadData("select PtName,ID from Part order by PtName", "DiscountPt", ds, cnnAccounting, True) = False Then Return
        cboPart.DataSource = ds.Tables("DiscountPt")
        cboPart.DisplayMember = "PtName"
        cboPart.ValueMember = "ID"

        mskIDate.SelectedDate = frmDocInsert.mskIDate.SelectedDate
        txtSanadID.Text = frmDocInsert.txtSanadID.Text
        ' The base is the absolute remaining balance minus tax, e.g. a txtMandeh.Tag of -1,200,000
        ' with a tax of 200,000 gives 1,000,000.
        txtAmount.Tag = Math.Abs(frmDocInsert.txtMandeh.Tag) - Val(frmDocInsert.txtTax.Text)
        If Me.Tag = "Update" Then
            cboAmaliat.SelectedIndex = 0
            ' A negative stored amount means operation index 1; the sign is stripped here and
            ' restored in btnOK_Click.
            If frmDocInsert.dgv.SelectedRows(0).Cells("Amount").Value < 0 Then
                cboAmaliat.SelectedIndex = 1

            End If
            txtAmount.Text = frmDocInsert.dgv.SelectedRows(0).Cells("Amount").Value.ToString.Replace("-", "")
            txtDescription.Text = frmDocInsert.dgv.SelectedRows(0).Cells("Description").Value
            cboPart.SelectedValue = frmDocInsert.dgv.SelectedRows(0).Cells("PtID").Value
            txtDcID.Text = frmDocInsert.dgv.SelectedRows(0).Cells("DcID").Value
            cboPName.Text = frmDocInsert.dgv.SelectedRows(0).Cells("PName").Value
            cboPName.SelectedValue = frmDocInsert.dgv.SelectedRows(0).Cells("PID").Value

        Else
            cboPName.Text = frmDocInsert.cboPName.Text
            txtAmount.Text = frmDocInsert.txtMandeh.Text.Replace("-", "")
            txtDescription.Text = frmDocInsert.txtDescription.Text
            ' For a new entry, a balance without a minus sign selects operation 1, so the entry
            ' takes the opposite sign of the balance.
            If frmDocInsert.txtMandeh.Text.Contains("-") = False Then
                cboAmaliat.SelectedIndex = 1
            End If

        End If
        ' Each operation has its own pair of permission codes, one to enable the percentage and
        ' one to enable the amount; here RCheck gets False as its third argument, while
        ' btnOK_Click passes True.
        If cboAmaliat.SelectedIndex = 0 Then
            If RCheck(CurrentUser_Value, 80011, False) Then nudDiscount.Enabled = True
            If RCheck(CurrentUser_Value, 80012, False) Then txtAmount.Enabled = True
        ElseIf cboAmaliat.SelectedIndex = 1 Then
            If RCheck(CurrentUser_Value, 80021, False) Then nudDiscount.Enabled = True
            If RCheck(CurrentUser_Value, 80022, False) Then txtAmount.Enabled = True
        End If

        If nudDiscount.Enabled = True Then
            Try
                ' Percentage = amount / base * 100, e.g. 250,000 over 1,000,000 gives 25. A zero
                ' base yields Infinity or NaN, which overflows the Decimal conversion and sets 0;
                ' any result outside the control's range, including a negative one, sets 100.
                nudDiscount.Value = Val(txtAmount.Text.Replace(",", "")) / txtAmount.Tag * 100
            Catch ex As OverflowException
                nudDiscount.Value = 0
            Catch ex As ArgumentOutOfRangeException
                nudDiscount.Value = 100
            End Try
        Else
            nudDiscount.Value = 0
        End If

        ' When the amount may not be edited, it shows 0.
        If txtAmount.Enabled = False Then
            txtAmount.Text = 0
        End If

        ' Widens the person dropdown so it reaches the right edge of the date picker.
        cboPName.DropDownWidth = mskIDate.Right - cboPName.Left
        Me.BringToFront()
        ' Using disposes the form once the modal dialog returns.
        Using Me
            Me.ShowDialog()
        End Using
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If cboAmaliat.SelectedIndex = 0 Then
            ' Saving needs permission 8001 or 8002, depending on the operation.
            If RCheck(CurrentUser_Value, 8001, True) = False Then Return
        ElseIf cboAmaliat.SelectedIndex = 1 Then
            If RCheck(CurrentUser_Value, 8002, True) = False Then Return
        End If
        ' Takes the first two characters of the Babat value, padded so there are always enough, as
        ' a number: "-50" gives "-5", so for values starting with -5 the typed amount is kept. For
        ' all others the amount is recomputed, e.g. 1,000,000 * 25 / 100 = 250,000.
        If CDbl(cboBabat.SelectedValue.ToString.PadRight(3, " ").Substring(0, 2)) <> -5 Then
            txtAmount.Text = txtAmount.Tag * nudDiscount.Value / 100
        End If

        ' Zero or negative amounts are rejected and focus returns to the amount.
        If Val(txtAmount.Text.Replace(",", "")) <= 0 Then
            MsgBox("مبلغ وارد شده مساوي صفر است", MsgBoxStyle.Critical, "حسابداری فارس")
            txtAmount.Focus()
            Return
        End If
        ' With no person chosen from the list, the typed name travels in Tag to stpDiscount and
        ' dgvRowAdd; otherwise Tag is empty.
        If cboPName.SelectedValue IsNot Nothing Then
            cboPName.Tag = String.Empty
        Else
            cboPName.Tag = cboPName.Text.Trim
        End If
        Dim myamount As Double = 0
        ' Operation 1 is stored as a negative amount.
        If cboAmaliat.SelectedIndex = 1 Then
            myamount = (Val(txtAmount.Text.Replace(",", "")) * -1).ToString()
        Else
            myamount = txtAmount.Text.Replace(",", "")
        End If
        If Me.Tag = "Update" Then
            ' If stpDiscount returns below 1, the form stays open.
            If stpDiscount(Enums.TriAction.Update, txtSanadID.Text, Val(cboPName.SelectedValue), cboPName.Tag, myamount, Val(nudDiscount.Value), txtDescription.Text.Trim, cboPart.SelectedValue, txtDcID.Text, True) < 1 Then Return

            InsertToLog("ویرایش فرم تخفیف به شماره ی سند " & txtSanadID.Text, Enums.LogType.Sanad)
            Dim n = frmDocInsert.dgv.SelectedRows(0).Index
            ' In a document being edited, a row not yet touched (empty RState) is hidden and
            ' marked "Update", and a copy marked "New" is added after it. Otherwise the row is
            ' replaced in place and keeps its RState.
            If frmDocInsert.Tag = "Update" AndAlso frmDocInsert.dgv.Rows(n).Cells("RState").Value = String.Empty Then

                frmDocInsert.dgv.Rows(n).Cells("RState").Value = "Update"
                frmDocInsert.dgv.Rows(n).Visible = False
                frmDocInsert.dgvRowAdd(n + 1, myamount, cboAmaliat.Text, Me.Text, Val(cboPName.SelectedValue), cboPName.Tag, , , , , , , Val(nudDiscount.Value), , , 0, , , , txtDcID.Text, cboPart.SelectedValue, , "", , , , , , txtDescription.Text.Trim, "New")
                frmDocInsert.dgv.Rows(n + 1).Selected = True
            Else
                frmDocInsert.dgvRowAdd(n + 1, myamount, cboAmaliat.Text, Me.Text, Val(cboPName.SelectedValue), cboPName.Tag, , , , , , , Val(nudDiscount.Value), , , 0, , , , txtDcID.Text, cboPart.SelectedValue, , "", , , , , , txtDescription.Text.Trim, frmDocInsert.dgv.Rows(n).Cells("RState").Value)
                frmDocInsert.dgv.Rows.RemoveAt(n)
            End If


        Else
            ' An insert returns the new discount id, which becomes DcID; a value below 1 aborts
            ' the save.
            txtDcID.Text = stpDiscount(Enums.TriAction.Insert, txtSanadID.Text, Val(cboPName.SelectedValue), cboPName.Tag, myamount, Val(nudDiscount.Value), txtDescription.Text.Trim, cboPart.SelectedValue, 0, True)

            If Val(txtDcID.Text) < 1 Then Return
            InsertToLog("ثبت فرم تخفیف به شماره ی سند " & txtSanadID.Text, Enums.LogType.Sanad)
            ' Writes a history record for the new discount, then appends the grid row with RState
            ' "Delete".
            If stpSHistory(cnnAccounting, Enums.TriAction.Insert, txtSanadID.Text, 0, 0, 0, 0, 0, 0, 0, 0, 0, txtDcID.Text, 0, 0, True, TriState.False) < 1 Then Return
            frmDocInsert.dgvRowAdd(frmDocInsert.dgv.RowCount, myamount, cboAmaliat.Text, Me.Text, Val(cboPName.SelectedValue), cboPName.Tag, , , , , , , Val(nudDiscount.Value), , , 0, , , , txtDcID.Text, cboPart.SelectedValue, , "", , , , , , txtDescription.Text.Trim, "Delete")

        End If
        ' Closes through btnClose so its click handling runs.
        btnClose.PerformClick()

    End Sub

    Private Sub txtAmount_Enter(sender As Object, e As EventArgs) Handles txtAmount.Enter
        Sel(sender)
    End Sub

    Private Sub txtAmount_KeyPress(sender As Object, e As KeyEventArgs) Handles txtAmount.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtAmount_Leave(sender As Object, e As EventArgs) Handles txtAmount.Leave
        ' Tag is Nothing until MeIni sets the base; otherwise this uses the same percentage rule
        ' and fallbacks as MeIni.
        If txtAmount.Tag Is Nothing Then Return
        Try
            nudDiscount.Value = Val(txtAmount.Text.Replace(",", "")) / txtAmount.Tag * 100
        Catch ex As OverflowException
            nudDiscount.Value = 0
        Catch ex As ArgumentOutOfRangeException
            nudDiscount.Value = 100
        End Try
    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        ' Reformats the amount as currency on every edit.
        FormatCur(sender, False, True)
    End Sub

    Private Sub frmTakhfif_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ds.Dispose()
    End Sub

    Private Sub cboPart_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPart.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDescription_GotFocus(sender As Object, e As EventArgs) Handles txtDescription.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDescription_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub frmDiscount_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Draws a separator line halfway between cboAmaliat and cboPName.
        e.Graphics.DrawLine(Pens.Black, 0, CSng((cboAmaliat.Bottom + cboPName.Top) / 2), Me.Width, CSng((cboAmaliat.Bottom + cboPName.Top) / 2))
    End Sub

    Private Sub cboPName_GotFocus(sender As Object, e As EventArgs) Handles cboPName.GotFocus
        Sel(sender)
    End Sub

    Private Sub cboPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPName.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub nudDiscount_GotFocus(sender As Object, e As EventArgs) Handles nudDiscount.GotFocus
        Sel(sender)
    End Sub

    Private Sub nudDiscount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nudDiscount.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub nudDiscount_LostFocus(sender As Object, e As EventArgs) Handles nudDiscount.LostFocus
        ' Turns the percentage back into an amount, base * percent / 100, e.g. 1,000,000 at 10
        ' gives 100,000.
        If txtAmount.Tag Is Nothing Then Return
        txtAmount.Text = txtAmount.Tag * nudDiscount.Value / 100
    End Sub

    Private Sub cboAmaliat_KeyDown(sender As Object, e As KeyEventArgs) Handles cboAmaliat.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub
End Class
