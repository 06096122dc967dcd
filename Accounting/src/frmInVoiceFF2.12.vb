' Event handlers for an invoice form that reprice and discount the rows of the grid dgv, keep the
' balance text boxes up to date, store an invoice-level discount and set up the currency list and
' card-reader object when the form loads. Each row's price goes from BaseFi to DiscountedFi to Fi
' (tax-inclusive), and WFiCalc turns each of these into a W-prefixed text column. Product data is
' read from ds.Tables("GName") by the row's Code. The shared pnlTop.Tag sets the sign of the
' balance sums: -2 and -22 add, -1 and -11 subtract.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reprices every visible row from product column "Fi" plus the 1-based fee index, so index 0
    ''' reads Fi1. Rows already at that price are skipped. The row's total discount amount carries
    ''' over to the new price: with NewFi 1000, Discount 300 and Quantity 3, DiscountedFi = 1000 -
    ''' 300/3 = 900 and Discount stays (1000 - 900) * 3 = 300.
    ''' </summary>
    Private Sub btnApplyFee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyFee.Click
        For Each r As DataGridViewRow In dgv.Rows
            If Not r.Visible Then Continue For
            Dim NewFi As Double = ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("Fi" & CStr(cboFee.SelectedIndex + 1))
            If NewFi = r.Cells("BaseFi").Value Then Continue For
            Dim ratio As Single = r.Cells("Ratio").Value
            ' A zero ratio is passed to WFiCalc as 1.
            If ratio = 0 Then ratio = 1

            ' The absolute value keeps Discount, Tax and Amount positive for rows with negative
            ' quantities.
            Dim Quantity As Single = Math.Abs(r.Cells("Quantity").Value)
            Dim T_Fee As String = "فی فروش" & CStr(cboFee.SelectedIndex + 1)
            Dim BaseFi As Double = NewFi
            Dim WDiscount As String = ""
            Dim Discount As Object, DiscountedFi, Fi As Double, T_BaseFi, T_WBaseFi, T_Fi As String, Tax, Amount

            ' A row counts as discounted when BaseFi and DiscountedFi differ. The version string
            ' is padded to 20 characters with "0" so that position 15 always exists, and that
            ' character is converted to Boolean, so "0" turns off keeping the discount.
            If r.Cells("BaseFi").Value <> r.Cells("DiscountedFi").Value AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
                DiscountedFi = Math.Abs(NewFi - Val(r.Cells("Discount").Value) / Quantity)
                WDiscount = r.Cells("WDiscount").Value
            Else
                DiscountedFi = BaseFi
            End If

            Discount = (BaseFi - DiscountedFi) * Quantity

            Fi = DiscountedFi

            ' Tax is applied again only to rows that were already taxed (Fi differs from
            ' DiscountedFi) and whose product has Tax set. The rate comes from registry
            ' Settings/txtTax, default 0. With DiscountedFi 900 and a rate of 9, Fi = Round(981.0)
            ' = 981 and Tax = 81 * Quantity.
            If r.Cells("Fi").Value <> r.Cells("DiscountedFi").Value Then
                If ds.Tables("GName").Rows.Find(r.Cells("Code").Value).Field(Of Boolean)("Tax") Then
                    Fi = Math.Round(DiscountedFi * ((100 + GetRegistryValue("Settings", "txtTax", 0)) / 100))
                End If
            End If
            Tax = (Fi - DiscountedFi) * Quantity

            ' The same quantity, ratio and unit fields are used to format the base, discounted and
            ' final prices.
            T_BaseFi = WFiCalc(Quantity, ratio, ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("RUnit"), ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("WUnit"), NewFi)
            T_WBaseFi = WFiCalc(Quantity, ratio, ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("RUnit"), ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("WUnit"), DiscountedFi)
            T_Fi = WFiCalc(Quantity, ratio, ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("RUnit"), ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("WUnit"), Fi)
            ' Amount is the rounded total after tax, formatted with thousands separators.
            Amount = Format(Math.Round(Quantity * Fi), "###,0.####")

            r.Cells("BaseFi").Value = BaseFi
            r.Cells("DiscountedFi").Value = DiscountedFi
            r.Cells("Fi").Value = Fi
            r.Cells("WBaseFi").Value = T_BaseFi
            r.Cells("Discount").Value = Discount
            r.Cells("WDiscount").Value = WDiscount
            r.Cells("WDiscountedFi").Value = T_WBaseFi
            r.Cells("Tax").Value = Tax
            r.Cells("WFi").Value = T_Fi
            r.Cells("Fee").Value = T_Fee
            ' GheymatKol is the total before tax.
            r.Cells("GheymatKol").Value = DiscountedFi * Quantity
            r.Cells("Amount").Value = Amount

        Next
        ' After the loop, the rows-removed handler is called directly with Nothing as its event
        ' args, so it runs on the repriced rows.
        dgv_RowsRemoved(dgv, Nothing)
    End Sub

    ''' <summary>
    ''' Applies txtDiscount to every visible row, as a percent unless cboDType index 1 selects a
    ''' fixed amount per unit. Rows whose WDiscount label already matches are skipped. With BaseFi
    ''' 1000, 10 gives 900 as a percent and 990 as a fixed amount.
    ''' </summary>
    Private Sub btnApplyDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyDiscount.Click
        For Each r As DataGridViewRow In dgv.Rows
            If Not r.Visible Then Continue For '--> Maybe filtered...

            Dim T_Discount = txtDiscount.Text & " %"
            If cboDType.SelectedIndex = 1 Then T_Discount = txtDiscount.Text & " ريال"
            If T_Discount = r.Cells("WDiscount").Value Then Continue For

            Dim ratio As Single = r.Cells("Ratio").Value
            If ratio = 0 Then ratio = 1

            Dim Quantity As Single = Math.Abs(r.Cells("Quantity").Value)
            ' The discount always starts from BaseFi, so discounts don't compound: applying 10 %
            ' and then 20 % gives 800, not 720.
            Dim BaseFi As Double = r.Cells("BaseFi").Value

            Dim DiscountedFi As Double = BaseFi
            If cboDType.SelectedIndex = 1 Then
                ' Commas are removed because Val stops reading at the first character it can't
                ' parse.
                DiscountedFi = BaseFi - Val(txtDiscount.Text.Replace(",", ""))
            Else
                DiscountedFi = BaseFi * ((100 - Val(txtDiscount.Text.Replace(",", ""))) / 100)
            End If

            Dim Discount = (BaseFi - DiscountedFi) * Quantity

            Dim Fi As Double = DiscountedFi
            ' Same tax rule as the fee handler: only rows that were already taxed get tax again.
            If r.Cells("Fi").Value <> r.Cells("DiscountedFi").Value Then
                If ds.Tables("GName").Rows.Find(r.Cells("Code").Value).Field(Of Boolean)("Tax") Then
                    Fi = Math.Round(DiscountedFi * ((100 + GetRegistryValue("Settings", "txtTax", 0)) / 100))
                End If
            End If
            Dim Tax = (Fi - DiscountedFi) * Quantity

            Dim T_DiscountedFi As String = WFiCalc(Quantity, ratio, ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("RUnit"), ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("WUnit"), DiscountedFi)
            Dim T_Fi As String = WFiCalc(Quantity, ratio, ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("RUnit"), ds.Tables("GName").Rows.Find(r.Cells("Code").Value)("WUnit"), Fi)
            Dim Amount = Format(Math.Round(Quantity * Fi), "###,0.####")

            r.Cells("DiscountedFi").Value = DiscountedFi
            r.Cells("Fi").Value = Fi
            r.Cells("Discount").Value = Discount
            r.Cells("WDiscount").Value = T_Discount
            r.Cells("WDiscountedFi").Value = T_DiscountedFi
            r.Cells("Tax").Value = Tax
            r.Cells("WFi").Value = T_Fi
            r.Cells("GheymatKol").Value = DiscountedFi * Quantity
            r.Cells("Amount").Value = Amount
        Next
        ' Refreshes through the rows-removed handler once all rows are done.
        dgv_RowsRemoved(dgv, Nothing)
    End Sub

    Private Sub nudMtPercent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMtPercent.Leave
        ' The last value is kept in Tag when the control loses focus.
        nudMtPercent.Tag = nudMtPercent.Value
    End Sub

    ''' <summary>
    ''' Sums Credit.Amount for the selected customer up to the invoice date and shows it in
    ''' lblBedBes. Then it sets txtBedBesKol to that balance plus or minus the invoice amount,
    ''' depending on pnlTop.Tag.
    ''' </summary>
    Private Sub cboPName_SelectedValueChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Exits while the combo is not bound yet, has no selection, or the invoice date is not
        ' valid.
        If cboPName.ValueMember = "" Then Exit Sub
        If cboPName.SelectedValue Is Nothing Then Exit Sub
        If Not CheckDate(mskIDate) Then Exit Sub

        Dim RenP = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("ID") '--> لطفاً از این متغییر متناسب با نتخاب مشتری استفاده شود
        Dim myVal As Object = Nothing
        Using cmd As New SqlCommand
            cmd.CommandText = "SELECT sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where IDate<=@IDate and Credit.PID=@PID"
            cmd.Parameters.AddWithValue("@IDate", mskIDate.SelectedDate)
            cmd.Parameters.AddWithValue("@PID", RenP)
            cmd.Connection = cnnAccounting
            myVal = cmd.ExecuteScalar
        End Using
        ' SUM over no matching rows returns DBNull, which is shown as 0.
        If IsNothing(myVal) OrElse IsDBNull(myVal) Then
            myVal = 0
        End If
        lblBedBes.Text = Format(myVal, "###,0.####")

        ' Any other pnlTop.Tag value leaves txtBedBesKol as it is.
        If pnlTop.Tag = -2 _
        OrElse pnlTop.Tag = -22 Then
            txtBedBesKol.Text = myVal + Val(txtAmount.Text.Replace(",", ""))
        ElseIf pnlTop.Tag = -1 _
        OrElse pnlTop.Tag = -11 Then
            txtBedBesKol.Text = myVal - Val(txtAmount.Text.Replace(",", ""))
        End If
    End Sub

    Private Sub btnUpdateFi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateFi.Click
        Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "حسابداری فارس")
        End Try
        ' Writes the price in cboFi back to the selected product through stpGood. Tag -1 passes it
        ' in the buy-price position and -2 one argument later, in the sale-price position. A
        ' result below 1 exits with no message.
        If cboGName.SelectedValue Is Nothing Then Exit Sub
        Dim GCode = cboGName.SelectedValue
        Dim GID = ds.Tables("GName").Rows.Find(GCode)("ID")
        If pnlTop.Tag = -1 Then
            If stpGood(Enums.TriAction.Update, Nothing, Nothing, Nothing, , Nothing, , Val(cboFi.Text.Replace(",", "")),
                       Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                       Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                       Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                       Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                       0, GID, True) < 1 Then Exit Sub
            MsgBox("فی خرید  به روز شد", MsgBoxStyle.Information, "حسابداری فارس")
        ElseIf pnlTop.Tag = -2 Then
            If stpGood(Enums.TriAction.Update, Nothing, Nothing, Nothing, , Nothing, , , Val(cboFi.Text.Replace(",", "")),
                       Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                       Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                       Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                       Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                       0, GID, True) < 1 Then Exit Sub
            MsgBox("فی فروش  به روز شد", MsgBoxStyle.Information, "حسابداری فارس")
        End If
        ' Reloading replaces the combo's data, so the product is selected again by its code.
        FillcboGName(cboGName.Tag)
        cboGName.SelectedValue = GCode
    End Sub

    Private Sub txtOft_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOft.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' txtBedBes holds the prior balance and is shown in green when negative. With a prior balance
    ''' of 5,000 and txtSum 2,000, the total is 7,000 for -2/-22 and 3,000 for -1/-11.
    ''' </summary>
    Private Sub txtBedBes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBedBes.TextChanged
        FormatCur(sender, False, False)
        If txtBedBes.Text.Contains("-") Then txtBedBes.ForeColor = Color.Green Else txtBedBes.ResetForeColor()

        If pnlTop.Tag = -2 _
        OrElse pnlTop.Tag = -22 Then
            txtBedBesKol.Text = Val(txtBedBes.Text.Replace(",", "")) + Val(txtSum.Text.Replace(",", ""))
        ElseIf pnlTop.Tag = -1 _
        OrElse pnlTop.Tag = -11 Then
            txtBedBesKol.Text = Val(txtBedBes.Text.Replace(",", "")) - Val(txtSum.Text.Replace(",", ""))
        End If

    End Sub

    Private Sub txtBedBesKol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBedBesKol.TextChanged
        If txtBedBesKol.Text.Contains("-") Then txtBedBesKol.ForeColor = Color.Green Else txtBedBesKol.ResetForeColor()
        FormatCur(sender, False, False)
    End Sub

    Private Sub chkSimilar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkDiscount.KeyDown, chkSimilar.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Runs the quantity handler again once both this combo and cboGName are bound and have a
    ''' selection.
    ''' </summary>
    Private Sub cboSName_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.ValueMember = String.Empty OrElse sender.SelectedValue Is Nothing Then Exit Sub
        If cboGName.ValueMember = String.Empty OrElse cboGName.SelectedValue Is Nothing Then Exit Sub
        btnQuantity_Click(btnQuantity, EventArgs.Empty)
    End Sub

    Private Sub cboPName_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPName.SelectedValueChanged
        'pnl bedes bestan tol keshid azin bekhsh
    End Sub

    Private Sub txtDiscountAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountAmount.TextChanged
        FormatCur(sender, False, True)
        ' The net sum is the gross sum minus the invoice discount.
        txtPureSum.Text = Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", ""))

    End Sub

    ''' <summary>
    ''' Stores the invoice discount as a negative value with its percent of the gross sum (500 of
    ''' 10,000 gives 5), then adds a history row that links the discount ID to the document. Returns
    ''' Nothing if either insert fails. Otherwise it returns the net sum, positive for -2/-22 and
    ''' negated for other tags. The customer ID is 0 when none is selected.
    ''' </summary>
    Private Function AddDiscount() As Double?
        Dim oPid As Object = 0
        If Not cboPName.SelectedValue Is Nothing Then oPid = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("ID")

        Dim Discount As Object = txtDiscountAmount.Tag * -1
        Dim DiscountPercent As Object = (txtDiscountAmount.Tag * 100) / txtSum.Tag
        Dim DisID As Object = stpDiscount(Enums.TriAction.Insert, CLng(txtSanadID.Text), oPid, lblPName.Tag, Discount, DiscountPercent, txtDescription.Text.Trim, CLng(cboPtName.SelectedValue), 0, True)

        ' stpDiscount returns the new ID, so a value below 1 means the insert failed.
        If Val(DisID) < 1 Then Return Nothing
        If stpSHistory(cnnAccounting, Enums.TriAction.Insert, CLng(txtSanadID.Text), 0, 0, 0, 0, 0, 0, 0, 0, 0, DisID, 0, 0, True, TriState.False) < 1 Then Return Nothing

        If pnlTop.Tag = -2 _
        OrElse pnlTop.Tag = -22 Then
            txtPureSum.Tag = Val(txtPureSum.Text.Replace(",", ""))
        Else
            txtPureSum.Tag = Val(txtPureSum.Text.Replace(",", "")) * -1
        End If
        Return txtPureSum.Tag
    End Function

    ''' <summary>
    ''' Negative net sums are shown in red and all others in green.
    ''' </summary>
    Private Sub txtPureSum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPureSum.TextChanged
        FormatCur(sender, False, False)
        If txtPureSum.Text.Contains("-") Then
            txtPureSum.ForeColor = Color.Red
        Else
            txtPureSum.ForeColor = Color.Green
        End If

    End Sub

    ''' <summary>
    ''' Works out the unit price after a per-line discount and passes it to CalcAmount to fill
    ''' txtAmount. The discount is applied only when the box is checked and version position 15 is
    ''' not "0". Starting from 2,000, 10 % gives 1,800 and a fixed 150 gives 1,850.
    ''' </summary>
    Private Sub chkDiscount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDiscount.Leave
        Dim pAmount As Double = Val(cboFi.Text.Replace(",", ""))
        If chkDiscount.Checked AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
            If cboDType.SelectedIndex = 1 Then
                pAmount -= Val(txtDiscount.Text.Replace(",", ""))
            Else
                pAmount -= (pAmount * (Val(txtDiscount.Text.Replace(",", "")) / 100))
            End If
        End If
        txtAmount.Text = CalcAmount(pAmount)


    End Sub


    Private Sub cboProp3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Plain And evaluates all three conditions, so Validate_PersianDate runs even when nothing
        ' is selected. The placeholder date is never copied.
        If cboProp3.SelectedIndex > -1 And _
        cboProp3.Text <> "0001/01/01" And _
        ZalleNix.Utility.PersianDate.Validate_PersianDate(cboProp3.Text) Then mskExpireDate.SelectedDate = cboProp3.Text

    End Sub

    ''' <summary>
    ''' Loads currencies only when version position 19 is set, with the default currency first. If
    ''' loading fails, End exits the whole application. If there are no currencies, the checkbox and
    ''' combo are disabled.
    ''' </summary>
    Private Sub setCurrency()


        If strV.PadRight(20, "0").Substring(19, 1) Then
            Dim dsCurrency As New DataSet
            If Not LoadData("select Title,ID from Currency  order by IsDefault desc", "currency", dsCurrency, cnnAccounting, True) Then End
            CmbCurrency.DataSource = dsCurrency.Tables("currency")
            CmbCurrency.DisplayMember = "Title"
            CmbCurrency.ValueMember = "ID"
            If dsCurrency.Tables("currency").Rows.Count = 0 Then
                Chkcurrency.Enabled = False
                CmbCurrency.Enabled = False
            Else
                Chkcurrency.Enabled = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Checking the box enables the combo and reloads the list. Unchecking it disables the combo
    ''' and unbinds it.
    ''' </summary>
    Private Sub Chkcurrency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Chkcurrency.Checked Then
            CmbCurrency.Enabled = True
            setCurrency()
        Else
            CmbCurrency.Enabled = False
            CmbCurrency.DataSource = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Creates the card-reader object and routes its GetResponse event to ResponseReady. It then
    ''' loads currencies when version position 19 allows it.
    ''' </summary>
    Private Sub frmInVoiceFF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pcposP = New Intek.PcPosLibrary.PCPOS
        AddHandler pcposP.GetResponse, AddressOf ResponseReady


        If strV.PadRight(20, "0").Substring(19, 1) Then
            setCurrency()
        End If

    End Sub

End Class
