' Validates and commits one invoice line when focus enters the OK button. Checks run first: an
' optional choose-a-price prompt, the good and store, a nonzero quantity, a zero-amount
' confirmation, min and max unit-price limits, and an optional stock check. Any failed check
' focuses a field and exits. The entered fee is then turned into a per-base-unit price after
' currency rate, unit, discount and tax. The line is appended to dgv, merged into an equal row, or
' put in place of the row being edited. Last comes an order-point warning, then btnCancel is
' clicked and canSelectfi is reset so the next line starts fresh. Option Compare Text makes every
' string "=" here case-insensitive, including the grid-cell matches.
Option Compare Text

Imports System.Data.SqlClient
Imports Accounting.IxneVio

Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    Private Sub btnOK_Enter(sender As Object, e As EventArgs) Handles btnOK.Enter
        Dim MFrom As Single

        ' canSelectfi holds across calls. It is False on a first visit, so the price prompt may
        ' run. Once the prompt has sent the user to cboFi, the next Enter skips this block; the
        ' flag is cleared only at the very end.
        If canSelectfi = False Then

            Dim cntRowfi As Integer = 0

            ' The value name read is "FeeSelect", the literal minus its first three characters.
            ' Fee items whose text is "0" are not counted, so two real prices plus a zero slot
            ' count as 2 and trigger the prompt.
            If GetRegistryValue("Settings" + "\IV", "chkFeeSelect".Substring(3), True) Then

                For irow As Integer = 0 To cboFi.Items.Count - 1
                    Dim a As String = cboFi.GetItemText(cboFi.Items.Item(irow))
                    If a <> "0" Then
                        cntRowfi = cntRowfi + 1
                    End If
                Next

                If cntRowfi > 1 Then
                    Console.Beep()
                    Dim qu = MsgBox(", این کالا چند قیمته است" + vbNewLine + ".قیمت را انتخاب  کنید", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.DefaultButton2, "حسابداری فارس")
                    ' The box has only an OK button, so closing it returns to cboFi with
                    ' canSelectfi set and nothing committed.
                    If qu = vbOK Then
                        cboFi.Select()
                        Me.canSelectfi = True
                        Exit Sub

                    End If

                End If

            End If

        End If

        ' Both guards exit quietly, without any message.
        If Not IxneVio.CYear Then Exit Sub
        If Not pnlTop.Enabled Then Exit Sub

        If String.IsNullOrWhiteSpace(cboGName.Text) Then
            cboGName.Focus()
            Exit Sub
        End If

        If cboGName.SelectedValue Is Nothing Then
            MsgBox("هیچ کالایی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboGName.Focus()
            Exit Sub
        End If

        If cboSName.Enabled Then
            ' The key passed is "4000" joined with the selected store value, e.g. store 7 gives
            ' "40007". A False result keeps the user on the store combo.
            If Not RCheck(CurrentUser_Value, "4000" & cboSName.SelectedValue, True) Then
                cboSName.Focus()
                Exit Sub
            End If
        End If

        ' Thousands separators are stripped before Val. Empty or non-numeric text gives 0 and
        ' stops here.
        If Val(txtTedad.Text.Replace(",", "")) = 0 Then
            txtTedad.Focus()
            Exit Sub
        End If

        ' The fee combo's lost-focus handler is run by hand so that whatever it does with the
        ' current fee happens before txtAmount is read below.
        cboFi_LostFocus(cboFi, New EventArgs)

        If GetRegistryValue("Settings", "Zero", True) AndAlso Val(txtAmount.Text.Replace(",", "")) = 0 Then
            ' Closing the drop-down can change the combo's text, so the text is saved and put back
            ' before the message box appears.
            Dim lastText = cboGName.Text
            cboGName.DroppedDown = False
            cboGName.Text = lastText
            If MsgBox("مبلغ صفر است" & vbNewLine & "آیا ادامه میدهید؟", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "حسابداری فارس") = MsgBoxResult.No Then
                cboFi.Focus()
                Exit Sub
            End If
        End If

        ' Ratio comes from the good's row in the GName table. A ratio of 0 is treated as 1, so the
        ' later WTedadCalc calls never receive 0.
        MFrom = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("Ratio")
        If MFrom = 0 Then MFrom = 1
        Dim q = Val(txtTedad.Text.Replace(",", ""))
        Dim oft = Val(txtOft.Text.Replace(",", ""))
        ' With the second unit chosen, quantity and Oft are scaled by that unit's value. For
        ' example, 3 entered with a unit value of 12 becomes q = 36.
        If cboUnit.SelectedIndex = 1 Then
            'عدد لفو
            q *= cboUnit.SelectedValue
            oft = oft * cboUnit.SelectedValue
        End If

        ' Min and max price limits apply only when pnlTop.Tag is -2. The unit price is the amount
        ' divided by q: 1,000,000 over q = 4 gives 250,000, which is compared with MinFee and
        ' MaxFee. A null or missing limit becomes 0, which turns that check off, and the user may
        ' still go on past either warning.
        If IsNumeric(pnlTop.Tag) AndAlso pnlTop.Tag = -2 Then
            Dim minFee
            Using cmdmin As New SqlClient.SqlCommand
                cmdmin.CommandText = "select MinFee from Good where ID=@ID"
                cmdmin.Parameters.AddWithValue("@ID", txtGID.Text)
                cmdmin.Connection = cnnAccounting
                minFee = cmdmin.ExecuteScalar
            End Using
            If IsNothing(minFee) OrElse minFee Is DBNull.Value Then minFee = 0
            If minFee > 0 Then
                If Val(txtAmount.Text.Replace(",", "")) / q < minFee Then
                    If MsgBox("قیمت وارد شده کمتر از حداقل قیمت است" & vbNewLine & vbNewLine & "آیا ادامه میدهید؟", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "حسابداری فارس") = MsgBoxResult.No Then
                        cboFi.Focus()
                        Exit Sub
                    End If
                End If
            End If

            Dim maxFee
            Using cmdmax As New SqlClient.SqlCommand
                cmdmax.CommandText = "select MaxFee from Good where ID=@ID"
                cmdmax.Parameters.AddWithValue("@ID", txtGID.Text)
                cmdmax.Connection = cnnAccounting
                maxFee = cmdmax.ExecuteScalar
            End Using
            If IsNothing(maxFee) OrElse maxFee Is DBNull.Value Then maxFee = 0
            If maxFee > 0 Then
                If Val(txtAmount.Text.Replace(",", "")) / q > maxFee Then
                    If MsgBox("قیمت وارد شده بیشتر از حداکثر قیمت است" & vbNewLine & vbNewLine & "آیا ادامه میدهید؟", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "حسابداری فارس") = MsgBoxResult.No Then
                        cboFi.Focus()
                        Exit Sub
                    End If
                End If
            End If

        End If


        ' The stock check's result is stored in txtTedad.Tag, and a negative value blocks the
        ' line. The drop-down text is saved and restored first, as above.
        If GetRegistryValue("Settings", "chkGood", True) Then
            'الف  براي بررسي موجودي انبار

            Dim lastText = cboGName.Text
            cboGName.DroppedDown = False
            cboGName.Text = lastText

            txtTedad.Tag = QuantityCheckFF(Me,
                Me.Tag, pnlInsert.Tag.ToString, mskIDate.SelectedDate,
                q, cboGName.Text,
                Val(txtGID.Text),
                Val(cboSName.SelectedValue),
                txtOldSID.Text,
                mskOldIDate.SelectedDate,
                txtIVHID.Text,
                cboProp1.Text.Trim(),
                cboProp1.Tag,
                cboProp2.Text.Trim(),
                cboProp2.Tag,
                mskExpireDate.SelectedDate,
                cboProp3.Tag,
                cboProp4.Text.Trim(),
                cboProp4.Tag,
                cboProp5.Text.Trim(),
                cboProp5.Tag,
                cboProp6.Text.Trim(),
                cboProp6.Tag,
                txtOldProp1.Text,
                txtOldProp2.Text,
                txtOldProp3.Text,
                txtOldProp4.Text,
                txtOldProp5.Text,
                txtOldProp6.Text)


            If txtTedad.Tag < 0 Then
                txtTedad.Focus()
                Exit Sub
            End If
        End If

        cboFi.Text = cboFi.Text


        ' StrFi labels the chosen price slot with its 1-based position, e.g. index 1 gives the
        ' label ending in 2. It is empty when no fee item is selected.
        Dim StrFi As String = "فی فروش" & cboFi.SelectedIndex + 1
        Dim CurrencyRate As Double = 0


        If cboFi.SelectedIndex < 0 Then StrFi = String.Empty

        Dim CurrencyID As String = "-1"

        ' CurrencyID stays "-1" unless currency is checked, and it is later passed through
        ' Convert.ToInt32. The rate is looked up only when the combo displays "Title"; otherwise
        ' CurrencyRate stays 0 and no conversion happens.
        If chkCurrency.Checked Then
            CurrencyID = CmbCurrency.SelectedValue.ToString
            If CmbCurrency.DisplayMember = "Title" Then
                Database.cmd = New SqlCommand("select Price from Currency where ID=@ID", cnnAccounting)
                Database.cmd.Parameters.AddWithValue("@ID", CurrencyID)
                Dim price = Database.cmd.ExecuteScalar
                If Not IsNothing(price) Then CurrencyRate = Convert.ToDouble(price)
            End If
        End If

        ' Fi keeps the fee as typed, in its own currency, while fiRial is converted. A fee of 10
        ' at a rate of 50,000 gives fiRial = 500,000.
        Dim Fi As Double = Val(cboFi.Text.Replace(",", "")) 'فی فروشرو یه فی ریالی محاسبه کردم برای همکار ارزی

        Dim fiRial As Double = Val(cboFi.Text.Replace(",", ""))
        If CurrencyRate > 0 Then
            fiRial = CurrencyRate * fiRial
        End If


        ' With the second unit, the fee is split down to one base unit, because q has already been
        ' scaled up. A fee of 500,000 over a unit value of 12 gives about 41,667 per base unit.
        If cboUnit.SelectedIndex = 1 Then
            'عدد لفو

            fiRial = fiRial / cboUnit.SelectedValue
        End If

        ' Discount holds the net unit price after discount, not the discount amount, and equals
        ' fiRial when no discount applies. PadRight(20, "0") makes Substring(15, 1) always valid,
        ' and that character "1" or "0" converts to True or False. A fixed discount of 50 on 1000
        ' gives 950; 10 % gives 900.
        Dim DiscountStr
        Dim Discount As Double = fiRial
        DiscountStr = String.Empty
        If chkDiscount.Checked AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
            If cboDType.SelectedIndex = 1 Then
                Discount = fiRial - Val(txtDiscount.Text.Replace(",", ""))
                DiscountStr = txtDiscount.Text + " ريال"
            Else
                Discount = fiRial * ((100 - Val(txtDiscount.Text.Replace(",", ""))) / 100)
                DiscountStr = txtDiscount.Text + " %"
            End If
        End If


        ' Discount1 is the total discount over the whole quantity: (1000 - 900) * 36 = 3600.
        Dim Discount1 = (fiRial - Discount) * q
        Dim Tax As Double = Discount
        If cboGName.SelectedValue Is Nothing Then cboGName.SelectedValue = CLng(Val(txtGCode.Text))
        ' Tax is the unit price including tax. It is raised only when tax calculation is checked
        ' and the good's Tax field is True: 900 at a txtTax rate of 9 gives 981, and Tax2 = (981 -
        ' 900) * 36.
        If chkTaxCalc.Checked AndAlso ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Field(Of Boolean)("Tax") Then
            Tax = Discount * ((100 + GetRegistryValue("Settings", "txtTax", 0)) / 100)
        End If
        Dim Tax2 = (Tax - Discount) * q
        ' Oft is subtracted from the billed quantity. The amount is worked out before the sign
        ' flip below, so it stays positive.
        txtAmount.Text = Math.Round((q - oft) * Tax)
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -22 Then 'كسر موجودي اول دوره
            ' For these two panel tags the quantity is stored as negative, and the merge
            ' arithmetic below keeps that sign.
            q = q * -1
        End If
        Dim Index As Integer = -1 'اين متغير عضو کدام رديف است

        'الف
        For Each row As DataGridViewRow In dgv.Rows

            ' A checked similar box or any Oft value skips the search, so Index stays -1 and a new
            ' row is always added.
            If chkSimilar.Checked OrElse Val(txtOft.Text.Replace(",", "")) > 0 Then
                Exit For
            End If

            ' A row matches only when the good, the tax-inclusive unit price, the store (or no
            ' store, when the store combo is disabled), Pt, description, MtPercent and each
            ' visible property all agree. AndAlso binds tighter than OrElse in the store test.
            If row.Cells("GID").Value = txtGID.Text AndAlso row.Cells("Fi").Value = Tax Then
                If cboSName.Enabled AndAlso row.Cells("SID").Value = cboSName.SelectedValue OrElse
                   Not cboSName.Enabled AndAlso row.Cells("SID").Value < 1 Then
                    If row.Cells("PtID").Value = cboPtName.SelectedValue AndAlso
                       row.Cells("Description").Value = txtGSDescription.Text.Trim AndAlso
                       row.Cells("MtPercent").Value = nudMtPercent.Value Then
                        If Not pnlProp1.Visible OrElse (pnlProp1.Visible AndAlso row.Cells("Prop1").Value = cboProp1.Text.Trim) Then
                            If Not pnlProp2.Visible OrElse (pnlProp2.Visible AndAlso row.Cells("Prop2").Value = cboProp2.Text.Trim) Then
                                If Not pnlProp3.Visible OrElse (pnlProp3.Visible AndAlso row.Cells("Prop3").Value = mskExpireDate.SelectedDate) Then
                                    If Not pnlProp4.Visible OrElse (pnlProp4.Visible AndAlso row.Cells("Prop4").Value = cboProp4.Text.Trim) Then
                                        If Not pnlProp5.Visible OrElse (pnlProp5.Visible AndAlso row.Cells("Prop5").Value = cboProp5.Text.Trim) Then
                                            If Not pnlProp6.Visible OrElse (pnlProp6.Visible AndAlso row.Cells("Prop6").Value = cboProp6.Text.Trim) Then
                                                Index = row.Index
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Dim RUnit = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("RUnit")
        Dim WUnit = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("WUnit")


        ' A disabled good combo means an existing row is being edited. The new row is inserted
        ' just after it and the old one is then removed, so it takes the old row's position. The
        ' row is marked "Update", carrying the header ID, only in update mode and only when that
        ' row has no RState yet.
        If cboGName.Enabled = False Then
            Dim idx = dgv.SelectedRows(0).Index
            Dim rState As String = "Insert"
            Dim ivhid As UInt32 = 0
            If Me.Tag = "Update" AndAlso dgv.Rows(idx).Cells("RState").Value = Nothing Then
                rState = "Update"
                ivhid = Val(txtIVHID.Text)
            End If

            dgvRowAdd(idx + 1, cboGName.SelectedValue, txtGID.Tag.ToString, cboGName.Text, txtGID.Text, txtGGName.Text,
        MFrom,
            q, oft, RUnit, WUnit, fiRial, Discount, Tax, Discount1, DiscountStr, Tax2, StrFi, cboSName.Text, CInt(Val(cboSName.SelectedValue)),
        cboPtName.Text, cboPtName.SelectedValue, cboProp1.Text.Trim, cboProp2.Text.Trim, mskExpireDate.SelectedDate, cboProp4.Text.Trim, cboProp5.Text.Trim, cboProp6.Text.Trim, nudMtPercent.Value, txtGSDescription.Text.Trim, txtAmount.Text, ivhid,
        Fi, CurrencyRate, Convert.ToInt32(CurrencyID),
            rState)

            dgv.Rows.RemoveAt(idx)
        Else
            If Index = -1 Then
                dgvRowAdd(dgv.RowCount, cboGName.SelectedValue, txtGID.Tag.ToString, cboGName.Text.Trim, txtGID.Text, txtGGName.Text,
        MFrom,
            q, oft, RUnit, WUnit, fiRial, Discount, Tax, Discount1, DiscountStr, Tax2, StrFi, cboSName.Text, CInt(Val(cboSName.SelectedValue)),
        cboPtName.Text, cboPtName.SelectedValue, cboProp1.Text.Trim, cboProp2.Text.Trim, mskExpireDate.SelectedDate, cboProp4.Text.Trim, cboProp5.Text.Trim, cboProp6.Text.Trim, nudMtPercent.Value, txtGSDescription.Text, txtAmount.Text, 0,
        Fi, CurrencyRate, Convert.ToInt32(CurrencyID),
            "Insert")
            Else
                ' The merge keeps signs. With q = -5 and Oft = 1, Quantity changes by (5 - 1) * -1
                ' = -4, while the amount grows by Tax * 4. The Tedad, WQuantity, WBaseQuantity and
                ' WOft display cells are recomputed from the new absolute totals.
                With dgv.Rows(Index)
                    .Cells("BaseQuantity").Value += q
                    .Cells("WBaseQuantity").Value = WTedadCalc(Math.Abs(dgv.Rows(Index).Cells("BaseQuantity").Value), MFrom,
                                                               ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("RUnit"),
                                                               ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("WUnit"))
                    .Cells("Quantity").Value += (Math.Abs(q) - oft) * (q / Math.Abs(q))
                    Dim Tedad = Math.Abs(.Cells("Quantity").Value)
                    .Cells("Tedad").Value = Tedad
                    Dim WTedad = WTedadCalc(Math.Abs(.Cells("Quantity").Value), MFrom,
                                            ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("RUnit"),
                        ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("WUnit"))
                    .Cells("WQuantity").Value = Math.Abs(Tedad) & " " &
                                            RUnit & " (" &
                                            WTedad & ")"

                    .Cells("Oft").Value += oft
                    .Cells("WOft").Value =
                            WTedadCalc(Math.Abs(dgv.Rows(Index).Cells("Oft").Value), MFrom,
                            ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("RUnit"),
                            ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("WUnit"))
                    .Cells("Amount").Value += Tax * (Math.Abs(q) - oft)
                    .Cells("Discount").Value += Discount1 'Discount except Tax
                    .Cells("Tax").Value += Tax2 'Just Tax
                    ' The removed-rows handler is reused with made-up arguments only for its
                    ' recalculation, and nothing is removed.
                    dgv_RowsRemoved(dgv, New DataGridViewRowsRemovedEventArgs(0, 1)) 'Calculate summary columns
                    dgv.ClearSelection()
                    dgv.Rows(Index).Selected = True
                    dgv.FirstDisplayedScrollingRowIndex = Index
                End With

            End If
        End If

        Dim orderPoint = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("OrderPoint")
        ' The order-point warning applies only when OrderPoint is positive, a store is chosen,
        ' pnlTop.Tag is -2 and pnlBottom.Tag is 1.
        If orderPoint > 0 AndAlso cboSName.Enabled AndAlso pnlTop.Tag = -2 AndAlso pnlBottom.Tag = 1 Then 'Order point check for the long form

            cmdText = "select sum(Tedad) from vewIVHistory where SID=@SID and Main=1 and GID=@GID and IDate<=@IDate"

            Dim useProp1 As Boolean = False, useProp2 As Boolean = False, useProp3 As Boolean = False
            Dim useProp4 As Boolean = False, useProp5 As Boolean = False, useProp6 As Boolean = False
            ' A property filter is added only for a visible property combo whose Tag is True. The
            ' matching parameter is added below under the same flag, so the SQL text and its
            ' parameters always agree.
            If cboProp1.Visible AndAlso CBool(cboProp1.Tag) Then cmdText += " and Prop1=@Prop1" : useProp1 = True
            If cboProp2.Visible AndAlso CBool(cboProp2.Tag) Then cmdText += " and Prop2=@Prop2" : useProp2 = True
            If cboProp3.Visible AndAlso CBool(cboProp3.Tag) Then cmdText += " and Prop3=@Prop3" : useProp3 = True
            If cboProp4.Visible AndAlso CBool(cboProp4.Tag) Then cmdText += " and Prop4=@Prop4" : useProp4 = True
            If cboProp5.Visible AndAlso CBool(cboProp5.Tag) Then cmdText += " and Prop5=@Prop5" : useProp5 = True
            If cboProp6.Visible AndAlso CBool(cboProp6.Tag) Then cmdText += " and Prop6=@Prop6" : useProp6 = True

            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                cmd.Parameters.AddWithValue("@SID", cboSName.SelectedValue.ToString)
                cmd.Parameters.AddWithValue("@GID", txtGID.Text)
                cmd.Parameters.AddWithValue("@IDate", mskIDate.SelectedDate & "")
                If useProp1 Then cmd.Parameters.AddWithValue("@Prop1", cboProp1.Text.Trim)
                If useProp2 Then cmd.Parameters.AddWithValue("@Prop2", cboProp2.Text.Trim)
                If useProp3 Then cmd.Parameters.AddWithValue("@Prop3", mskExpireDate.SelectedDate & "")
                If useProp4 Then cmd.Parameters.AddWithValue("@Prop4", cboProp4.Text.Trim)
                If useProp5 Then cmd.Parameters.AddWithValue("@Prop5", cboProp5.Text.Trim)
                If useProp6 Then cmd.Parameters.AddWithValue("@Prop6", cboProp6.Text.Trim)
                Dim SManQty = cmd.ExecuteScalar
                If IsNothing(SManQty) OrElse SManQty Is DBNull.Value Then SManQty = 0
                ' A null sum counts as 0. With an order point of 10 and a summed Tedad of 7, an
                ' information message is shown and the line still stays committed.
                If orderPoint > SManQty Then
                    MsgBox("موجودي اين كالا رو به اتمام است", MsgBoxStyle.Information, "حسابداری فارس")
                End If
            End Using
        End If

        ' The cancel button's click handler runs after every successful commit. Resetting
        ' canSelectfi makes the next good prompt again for multi-price selection.
        btnCancel.PerformClick()
        canSelectfi = False
    End Sub

End Class
