' Validates the item entered in the invoice's top panel and turns it into a grid line when the OK
' button gets focus. It runs checks that can each stop the entry: a licence flag in strV, a choice
' among several prices, user rights on the store, quantity, zero price, minimum and maximum fee,
' and stock via QuantityCheckFF2. It then derives the unit price through currency, unit, discount
' and tax. The result either replaces the edited row, merges into a matching row or becomes a new
' row, followed by an optional low-stock warning. The form-level flag canSelectfi carries state
' between two Enter events so the multi-price prompt appears only once per item.
Option Compare Text
Imports System.Data.SqlClient
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on Enter, not Click, so focusing the button (for example by tabbing onto it) commits
    ''' the line. Every early Exit Sub leaves the entry panel as it was and moves focus to the field
    ''' needing attention.
    ''' </summary>
    Private Sub btnOK_Enter(sender As Object, e As EventArgs) Handles btnOK.Enter
        ' strV is checked only when it is longer than 20 characters. With Option Strict off, the
        ' 21st character is compared numerically to 1, so "0" blocks the feature and shows the
        ' purchase notice.
        If strV.ToString.Length > 20 Then
            If strV.PadRight(20, "0").Substring(20, 1) <> 1 Then
                MsgBox(".برای استفاده از این امکان باید بسته مخصوص به آن را خریداری کنید" & vbCrLf & "برای اطلاعات بیشتر با شرکت نمونه به شماره  55 55 01 00 - 000 و یا همراه 0900 555 0100  تماس بگیرید", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Critical, "حسابداری نمونه")
                Exit Sub
            End If
        End If
        ' canSelectfi is False on the first Enter for an item. If the item has more than one
        ' non-zero price, the user is sent to cboFi and the flag is set, so the next Enter skips
        ' this prompt. The flag is cleared at the end.
        If Not canSelectfi Then
            Dim lstrFiCount As Integer = 0
            ' "chkFeeSelect".Substring(3) yields the value name "FeeSelect" under Settings\IV.
            If GetRegistryValue("Settings\IV", "chkFeeSelect".Substring(3), True) Then
                ' Counts price entries whose text is not "0". For example, prices 500, 0 and 700
                ' give a count of 2, which triggers the prompt.
                For i As Integer = 0 To cboFi.Items.Count - 1
                    Dim lFi As String = cboFi.GetItemText(cboFi.Items(i))
                    If lFi <> "0" Then lstrFiCount += 1
                Next
                If lstrFiCount > 1 Then
                    Console.Beep()
                    If MsgBox(", این کالا چند قیمته است" & vbCrLf & ".قیمت را انتخاب  کنید", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, "حسابداری نمونه") = MsgBoxResult.Ok Then
                        cboFi.Select()
                        canSelectfi = True
                        Exit Sub
                    End If
                End If
            End If
        End If


        ' No line can be added when CYear is False or the top panel is disabled.
        If Not CYear OrElse Not pnlTop.Enabled Then Exit Sub


        If String.IsNullOrWhiteSpace(cboGName.Text) Then cboGName.Focus() : Exit Sub
        If cboGName.SelectedValue Is Nothing Then
            MsgBox("هیچ کالایی انتخاب نشده است", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Critical, "حسابداری نمونه")
            cboGName.Focus()
            Exit Sub
        End If
        If cboSName.Enabled Then
            ' The rights key is "4000" followed by the store id, so store 7 is checked as "40007".
            ' On refusal, focus returns to the store box.
            If Not RCheck(CurrentUser_Value, "4000" & cboSName.SelectedValue, True) Then
                cboSName.Focus()

                Exit Sub
            End If
        End If
        ' Commas are stripped before Val, so "1,250" reads as 1250. A zero or unparsable quantity
        ' stops the entry.
        If Val(txtTedad.Text.Replace(",", "")) = 0 Then txtTedad.Focus() : Exit Sub

        ' Calls cboFi's lost-focus handler directly before txtAmount is read by the checks below.
        cboFi_LostFocus(cboFi, New EventArgs)
        ' Closing the drop-down can change the combo's text, so the typed name is saved and
        ' written back around it.
        If CBool(GetRegistryValue("Settings", "Zero", True)) AndAlso Val(txtAmount.Text.Replace(",", "")) = 0 Then
            Dim lCGName As Object = cboGName.Text
            cboGName.DroppedDown = False
            cboGName.Text = lCGName
            If MsgBox("مبلغ صفر است" & vbCrLf & "آیا ادامه میدهید؟", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "حسابداری نمونه") = MsgBoxResult.No Then
                cboFi.Focus()
                Exit Sub
            End If
        End If
        ' A zero Ratio from the item's GName row is treated as 1.
        Dim dblRatio As Single = CType((ds.Tables("GName").Rows.Find(cboGName.SelectedValue))("Ratio"), Single)
        If dblRatio = 0 Then dblRatio = 1
        '------------------------------------------ Start Convert Unit
        Dim lmTedad As Object = Val(txtTedad.Text.Replace(",", ""))
        Dim lmOft As Object = Val(txtOft.Text.Replace(",", ""))
        ' The second unit entry stores a conversion factor in SelectedValue. For example, 3 boxes
        ' with a factor of 12 become 36 base units, and Oft is scaled the same way.
        If cboUnit.SelectedIndex = 1 Then
            lmTedad *= cboUnit.SelectedValue
            lmOft *= cboUnit.SelectedValue
        End If

        '------------------------------------------ End Convert Unit
        If IsNumeric(pnlTop.Tag) AndAlso pnlTop.Tag = -2 Then
            Dim lMinFee As Object = Nothing
            Using Cmd = New SqlCommand
                Cmd.CommandText = "select MinFee from Good where ID=@ID"
                Cmd.Parameters.AddWithValue("@ID", txtGID.Text)
                Cmd.Connection = cnnAccounting
                lMinFee = Cmd.ExecuteScalar
            End Using
            If IsNothing(lMinFee) OrElse IsDBNull(lMinFee) Then lMinFee = CShort(0)
            If lMinFee > 0 AndAlso (Val(txtAmount.Text.Replace(",", "")) / lmTedad < lMinFee) Then
                If MsgBox("قیمت وارد شده کمتر از حداقل قیمت است" & vbCrLf & vbCrLf & "آیا ادامه میدهید؟", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "حسابداری نمونه") = MsgBoxResult.No Then
                    cboFi.Focus()
                    Exit Sub
                End If
            End If
            ' lMinFee is reused here to hold MaxFee.
            Using Cmd = New SqlCommand
                Cmd.CommandText = "select MaxFee from Good where ID=@ID"
                Cmd.Parameters.AddWithValue("@ID", txtGID.Text)
                Cmd.Connection = cnnAccounting
                lMinFee = Cmd.ExecuteScalar
            End Using
            If IsNothing(lMinFee) OrElse IsDBNull(lMinFee) Then lMinFee = CShort(0)
            If lMinFee > 0 AndAlso (Val(txtAmount.Text.Replace(",", "")) / lmTedad > lMinFee) Then
                If MsgBox("قیمت وارد شده بیشتر از حداکثر قیمت است" & vbCrLf & vbCrLf & "آیا ادامه میدهید؟", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "حسابداری نمونه") = MsgBoxResult.No Then
                    cboFi.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' QuantityCheckFF2 receives the current and old store, date and property values. Its
        ' result is kept in txtTedad.Tag, and a negative result stops the entry.
        If CBool(GetRegistryValue("Settings", "chkGood", True)) Then
            Dim lCGName As Object = cboGName.Text
            cboGName.DroppedDown = False
            cboGName.Text = lCGName
            txtTedad.Tag = QuantityCheckFF2(Me, CStr(Me.Tag), pnlInsert.Tag.ToString, mskIDate.SelectedDate,
                                    CDbl(lmTedad), cboGName.Text, Val(txtGID.Text),
                                    Val(cboSName.SelectedValue), txtOldSID.Text, mskOldIDate.SelectedDate, txtIVHID.Text,
                                    cboProp1.Text.Trim, cboProp1.Tag,
                                    cboProp2.Text.Trim, cboProp2.Tag, mskExpireDate.SelectedDate,
                                    cboProp3.Tag,
                                    cboProp4.Text.Trim, cboProp4.Tag,
                                    cboProp5.Text.Trim, cboProp5.Tag,
                                    cboProp6.Text.Trim, cboProp6.Tag,
                                    txtOldProp1.Text, txtOldProp2.Text, txtOldProp3.Text, txtOldProp4.Text, txtOldProp5.Text, txtOldProp6.Text)
            If txtTedad.Tag < 0 Then txtTedad.Focus() : Exit Sub
        End If
        cboFi.Text = cboFi.Text
        ' + binds tighter than &, so SelectedIndex 0 gives the label suffix 1. When nothing is
        ' selected, the index is -1 and the label is replaced by an empty string.
        Dim lclsPrice As String = "فی فروش" & cboFi.SelectedIndex + 1
        If cboFi.SelectedIndex < 0 Then lclsPrice = String.Empty
        Dim CurrencyRate As Double = 0
        Dim Currencyid As String = "-1"
        ' CurrencyRate stays 0, which means no conversion, unless the currency combo shows "Title"
        ' and the Currency row returns a price.
        If Chkcurrency.Checked Then
            Currencyid = CmbCurrency.SelectedValue.ToString
            If CmbCurrency.DisplayMember = "Title" Then
                Cmd = New SqlCommand("select Price from Currency where ID=@ID", cnnAccounting)
                Cmd.Parameters.AddWithValue("@ID", Currencyid)
                Dim price As Object = Cmd.ExecuteScalar
                If Not IsNothing(price) Then CurrencyRate = Convert.ToDouble(price)
            End If
        End If
        ' Fi keeps the raw entered price. dblAmount is the converted price per base unit. For
        ' example, 10 at rate 50000 becomes 500000, and with a unit factor of 12 that becomes
        ' about 41666.67.
        Dim Fi As Double = Val(cboFi.Text.Replace(",", ""))

        Dim dblAmount As Double = Val(cboFi.Text.Replace(",", ""))
        If CurrencyRate > 0 Then
            dblAmount = CurrencyRate * dblAmount
        End If
        If cboUnit.SelectedIndex = 1 Then
            dblAmount = dblAmount / cboUnit.SelectedValue
        End If
        Dim NewFiName As Double = dblAmount
        Dim strDis As Object = String.Empty
        ' The discount needs the 16th character of strV, padded with "0", to convert to True. When
        ' cboDType index is 1, a fixed amount is subtracted; otherwise a percentage is applied, so
        ' 1000 with 10 becomes 900.
        If chkDiscount.Checked AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
            If cboDType.SelectedIndex = 1 Then
                NewFiName = dblAmount - Val(txtDiscount.Text.Replace(",", ""))
                strDis = txtDiscount.Text & " ريال"
            Else
                NewFiName = dblAmount * ((100 - Val(txtDiscount.Text.Replace(",", ""))) / 100)
                strDis = txtDiscount.Text & " %"
            End If
        End If
        ' The discount total is the per-unit cut times the base quantity. For example, (1000 -
        ' 900) × 5 = 500.
        Dim dblDiscount As Object = (dblAmount - NewFiName) * lmTedad
        Dim dblTax As Double = NewFiName
        ' If the item selection was lost, it is restored from txtGCode before the GName lookups
        ' below.
        If cboGName.SelectedValue Is Nothing Then cboGName.SelectedValue = CLng(Val(txtGCode.Text))
        ' Tax applies only when chkTaxCalc is checked and the item's Tax flag is set. The rate
        ' comes from the txtTax setting, defaulting to 0, so 900 at 9 becomes 981.
        If chkTaxCalc.Checked AndAlso (ds.Tables("GName").Rows.Find(cboGName.SelectedValue)).Field(Of Boolean)("Tax") Then
            dblTax = NewFiName * ((100 + GetRegistryValue("Settings", "txtTax", 0)) / 100)
        End If
        Dim dblTaxValue As Object = (dblTax - NewFiName) * lmTedad
        ' The line total excludes Oft units. For example, 5 units with 1 Oft at 981 gives 3924.
        txtAmount.Text = Math.Round((lmTedad - lmOft) * dblTax)

        '------------------------- Start Create New Row in DataGridView

        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -22 Then lmTedad *= -1

        ' Quantity has already been negated for pnlTop.Tag -2 or -22. No merge target is searched
        ' when chkSimilar is checked or an Oft is entered. A row matches only if the item, taxed
        ' price, store (or no store), PtID, description, MtPercent and every visible property are
        ' equal.
        Dim SimilarRowIndex As Integer = -1
        For Each R As DataGridViewRow In dgv.Rows
            If chkSimilar.Checked Then Exit For
            If Val(txtOft.Text.Replace(",", "")) > 0 Then Exit For
            If R.Cells("GID").Value = txtGID.Text AndAlso R.Cells("Fi").Value = dblTax AndAlso
                ((cboSName.Enabled AndAlso R.Cells("SID").Value = cboSName.SelectedValue) OrElse
                (Not cboSName.Enabled AndAlso R.Cells("SID").Value < 1)) AndAlso
                R.Cells("PtID").Value = cboPtName.SelectedValue AndAlso
                R.Cells("Description").Value = txtGSDescription.Text.Trim AndAlso R.Cells("MtPercent").Value = nudMtPercent.Value AndAlso
                ((Not pnlProp1.Visible OrElse pnlProp1.Visible AndAlso R.Cells("Prop1").Value = cboProp1.Text.Trim) AndAlso
                (Not pnlProp2.Visible OrElse pnlProp2.Visible AndAlso R.Cells("Prop2").Value = cboProp2.Text.Trim) AndAlso
                (Not pnlProp3.Visible OrElse pnlProp3.Visible AndAlso R.Cells("Prop3").Value = mskExpireDate.SelectedDate) AndAlso
                (Not pnlProp4.Visible OrElse pnlProp4.Visible AndAlso R.Cells("Prop4").Value = cboProp4.Text.Trim) AndAlso
                (Not pnlProp5.Visible OrElse pnlProp5.Visible AndAlso R.Cells("Prop5").Value = cboProp5.Text.Trim) AndAlso
                (Not pnlProp6.Visible OrElse pnlProp6.Visible AndAlso R.Cells("Prop6").Value = cboProp6.Text.Trim)) Then

                SimilarRowIndex = R.Index
                Exit For
            End If
        Next
        Dim RUnit As Object = (ds.Tables("GName").Rows.Find(cboGName.SelectedValue))("RUnit")
        Dim WUnit As Object = (ds.Tables("GName").Rows.Find(cboGName.SelectedValue))("WUnit")
        ' A disabled item combo means an existing selected row is being edited. The new row is
        ' inserted just after it and the old one removed, so the line keeps its position. The edit
        ' stays an Update with the invoice header id only when the form Tag is "Update" and the
        ' row has no RState.
        If Not cboGName.Enabled Then
            Dim RowIndex As Object = dgv.SelectedRows(0).Index
            Dim Submitkind As String = "Insert"
            Dim IVHID As UInteger = 0
            If Me.Tag = "Update" AndAlso dgv.Rows(RowIndex).Cells("RState").Value = Nothing Then Submitkind = "Update" : IVHID = Val(txtIVHID.Text)
            dgvRowAdd(RowIndex + 1, cboGName.SelectedValue, txtGID.Tag.ToString, cboGName.Text, txtGID.Text, txtGGName.Text, dblRatio, lmTedad, lmOft, RUnit, WUnit, dblAmount, NewFiName, dblTax, dblDiscount, strDis, dblTaxValue, lclsPrice, cboSName.Text, CInt(Val(cboSName.SelectedValue)), cboPtName.Text, cboPtName.SelectedValue, cboProp1.Text.Trim, cboProp2.Text.Trim, mskExpireDate.SelectedDate, cboProp4.Text.Trim, cboProp5.Text.Trim, cboProp6.Text.Trim, nudMtPercent.Value, txtGSDescription.Text.Trim, txtAmount.Text, IVHID, Fi, CurrencyRate, Convert.ToInt32(Currencyid), Submitkind)
            dgv.Rows.RemoveAt(RowIndex)
        Else
            If SimilarRowIndex = -1 Then
                dgvRowAdd(dgv.RowCount, cboGName.SelectedValue, txtGID.Tag.ToString, cboGName.Text.Trim, txtGID.Text, txtGGName.Text, dblRatio, lmTedad, lmOft, RUnit, WUnit, dblAmount, NewFiName, dblTax, dblDiscount, strDis, dblTaxValue, lclsPrice, cboSName.Text, CInt(Val(cboSName.SelectedValue)), cboPtName.Text, cboPtName.SelectedValue, cboProp1.Text.Trim, cboProp2.Text.Trim, mskExpireDate.SelectedDate, cboProp4.Text.Trim, cboProp5.Text.Trim, cboProp6.Text.Trim, nudMtPercent.Value, txtGSDescription.Text, txtAmount.Text, 0, Fi, CurrencyRate, Convert.ToInt32(Currencyid), "Insert")
            Else
                ' Merge path: base quantity, Oft, amount, discount and tax are added into the
                ' matching row. The W* display cells are rebuilt from absolute values with
                ' WTedadCalc.
                dgv.Rows(SimilarRowIndex).Cells("BaseQuantity").Value += lmTedad
                dgv.Rows(SimilarRowIndex).Cells("WBaseQuantity").Value = WTedadCalc(Math.Abs(dgv.Rows(SimilarRowIndex).Cells("BaseQuantity").Value), dblRatio, ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("RUnit"), ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("WUnit"))
                ' (|qty| - Oft) keeps the sign of lmTedad. For example, a quantity of -5 with Oft
                ' 0 adds -5.
                dgv.Rows(SimilarRowIndex).Cells("Quantity").Value += ((Math.Abs(lmTedad) - lmOft) * (lmTedad / Math.Abs(lmTedad)))
                Dim lTedad As Object = Math.Abs(dgv.Rows(SimilarRowIndex).Cells("Quantity").Value)
                dgv.Rows(SimilarRowIndex).Cells("Tedad").Value = lTedad
                Dim wTedad As Object = WTedadCalc(Math.Abs(dgv.Rows(SimilarRowIndex).Cells("Quantity").Value), dblRatio, ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("RUnit"), ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("WUnit"))
                dgv.Rows(SimilarRowIndex).Cells("WQuantity").Value = Math.Abs(lTedad) & " " & RUnit & " (" & wTedad & ")"
                dgv.Rows(SimilarRowIndex).Cells("Oft").Value += lmOft
                dgv.Rows(SimilarRowIndex).Cells("WOft").Value = WTedadCalc(Math.Abs(dgv.Rows(SimilarRowIndex).Cells("Oft").Value), dblRatio, ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("RUnit"), ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("WUnit"))
                dgv.Rows(SimilarRowIndex).Cells("Amount").Value += (dblTax * (Math.Abs(lmTedad) - lmOft))
                dgv.Rows(SimilarRowIndex).Cells("Discount").Value += dblDiscount
                dgv.Rows(SimilarRowIndex).Cells("Tax").Value += dblTaxValue
                ' The grid's RowsRemoved handler is called directly with index 0 and count 1 after
                ' the cell changes, even though no row was removed.
                dgv_RowsRemoved(dgv, New DataGridViewRowsRemovedEventArgs(0, 1))
                dgv.ClearSelection()
                dgv.Rows(SimilarRowIndex).Selected = True
                dgv.FirstDisplayedScrollingRowIndex = SimilarRowIndex
            End If
        End If

        '------------------------- End Create New Row in DataGridView

        Dim OrderPoint As Object = (ds.Tables("GName").Rows.Find(cboGName.SelectedValue))("OrderPoint")
        ' The low-stock check runs only for pnlTop.Tag -2 with a store selected and pnlBottom.Tag
        ' 1, and only when the item's OrderPoint is above 0.
        If OrderPoint > 0 AndAlso cboSName.Enabled AndAlso pnlTop.Tag = -2 AndAlso pnlBottom.Tag = 1 Then
            cmdText = "select sum(Tedad) from vewIVHistory where SID=@SID and Main=1 and GID=@GID and IDate<=@IDate"
            ' Each property filter is appended only when its combo is visible and its Tag is true.
            ' All six parameters are still added below.
            If cboProp1.Visible AndAlso CBool(cboProp1.Tag) Then cmdText &= " and Prop1=@Prop1"
            If cboProp2.Visible AndAlso CBool(cboProp2.Tag) Then cmdText &= " and Prop2=@Prop2"
            If cboProp3.Visible AndAlso CBool(cboProp3.Tag) Then cmdText &= " and Prop3=@Prop3"
            If cboProp4.Visible AndAlso CBool(cboProp4.Tag) Then cmdText &= " and Prop4=@Prop4"
            If cboProp5.Visible AndAlso CBool(cboProp5.Tag) Then cmdText &= " and Prop5=@Prop5"
            If cboProp6.Visible AndAlso CBool(cboProp6.Tag) Then cmdText &= " and Prop6=@Prop6"
            Using Cmd = New SqlCommand
                Cmd.CommandText = cmdText
                Cmd.Connection = cnnAccounting
                Cmd.Parameters.AddWithValue("@SID", cboSName.SelectedValue.ToString)
                Cmd.Parameters.AddWithValue("@GID", txtGID.Text)
                Cmd.Parameters.AddWithValue("@IDate", String.Format("{0}", mskIDate.SelectedDate))
                Cmd.Parameters.AddWithValue("@Prop1", cboProp1.Text.Trim)
                Cmd.Parameters.AddWithValue("@Prop2", cboProp2.Text.Trim)
                Cmd.Parameters.AddWithValue("@Prop3", String.Format("{0}", mskExpireDate.SelectedDate))
                Cmd.Parameters.AddWithValue("@Prop4", cboProp4.Text.Trim)
                Cmd.Parameters.AddWithValue("@Prop5", cboProp5.Text.Trim)
                Cmd.Parameters.AddWithValue("@Prop6", cboProp6.Text.Trim)
                Dim StockQty As Object = Cmd.ExecuteScalar
                ' When there are no history rows, the sum is NULL and is treated as zero stock, so
                ' any positive OrderPoint warns.
                If IsNothing(StockQty) OrElse IsDBNull(StockQty) Then StockQty = 0
                If OrderPoint > StockQty Then
                    MsgBox("موجودي اين كالا رو به اتمام است", MsgBoxStyle.Information, "حسابداری نمونه")
                End If
            End Using
        End If

        ' Cancelling clears the entry panel for the next item, and canSelectfi is reset so the
        ' next item is prompted for its price again.
        btnCancel.PerformClick()
        canSelectfi = False
    End Sub
End Class
