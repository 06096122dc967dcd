' Reprices the rows of an invoice grid and keeps the balance and total boxes in step with what is
' entered. Each apply button walks every visible grid row and finds the item by its Code in the
' GName table. It recomputes the base, discounted and taxed unit prices and their unit-converted
' forms through WFiCalc, writes them back to the row, and then reruns the row-removed handler. The
' numeric pnlTop.Tag decides whether amounts add to or subtract from the balance. Single
' characters of strV, padded with "0" to 20 places, switch features on or off, so a short strV
' leaves them off.
Option Compare Text

Imports ZalleNix.Utility
Imports System.Data.SqlClient
Imports ZalleNix.Utility.CurrencyLetter
Imports Telerik.WinControls.UI
Imports Accounting.Enums
Imports Newtonsoft.Json
Imports System.ServiceModel

Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches every visible row to the sale fee column chosen in cboFee; index 0 reads column
    ''' Fi1, index 1 reads Fi2, and so on.
    ''' </summary>
    Private Sub btnApplyFee_Click(sender As Object, e As EventArgs) Handles btnApplyFee.Click
        For Each dr As DataGridViewRow In dgv.Rows
            If Not dr.Visible Then Continue For
            Dim mFi As Double = ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("Fi" & cboFee.SelectedIndex + 1)
            ' Rows already priced at the chosen fee are left alone, so pressing the button twice
            ' changes nothing.
            If mFi = dr.Cells("BaseFi").Value Then Continue For
            Dim dblRatio As Single = dr.Cells("Ratio").Value
            ' A zero ratio is treated as 1 before it goes to WFiCalc.
            If dblRatio = 0 Then dblRatio = 1

            Dim dblNum As Single = Math.Abs(dr.Cells("Quantity").Value)
            Dim mFee = "فی فروش" & cboFee.SelectedIndex + 1, BFi = mFi, mWDisc = ""
            ' A discount already on the row is kept only when the flag at position 15 is set. The
            ' per-unit discount is re-applied to the new fee: with a new fee of 1200, a stored
            ' discount of 300 and a quantity of 3, BFi = |1200 - 100| = 1100. Otherwise the
            ' discount is dropped and WDiscount is cleared.
            If dr.Cells("BaseFi").Value <> dr.Cells("DiscountedFi").Value AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
                BFi = Math.Abs(mFi - Val(dr.Cells("Discount").Value) / dblNum) : mWDisc = dr.Cells("WDiscount").Value
            End If
            Dim mDisc = (mFi - BFi) * dblNum
            Dim mTaxedFi = BFi
            ' Tax is recomputed only if the row already carried tax, which shows as Fi differing
            ' from DiscountedFi, and only for items flagged Tax. The rate is read from the
            ' registry, with 0 as the default.
            If dr.Cells("Fi").Value <> dr.Cells("DiscountedFi").Value Then
                If ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Field(Of Boolean)("Tax") Then
                    mTaxedFi = Math.Round(BFi * ((100 + GetRegistryValue("Settings", "txtTax", 0)) / 100))
                End If
            End If
            Dim mTax = (mTaxedFi - BFi) * dblNum
            ' Three unit-converted prices are built from the same quantity, ratio and units: from
            ' the raw fee, the discounted fee and the taxed fee.
            Dim mWBFi = WFiCalc(dblNum, dblRatio, ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("RUnit"), ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("WUnit"), mFi)

            Dim mWDFi = WFiCalc(dblNum, dblRatio, ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("RUnit"), ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("WUnit"), BFi)
            Dim mWFi = WFiCalc(dblNum, dblRatio, ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("RUnit"), ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("WUnit"), mTaxedFi)
            ' Amount is the rounded taxed total, stored as formatted text, while GheymatKol holds
            ' the untaxed discounted total.
            Dim dblAmount = Format(Math.Round(dblNum * mTaxedFi), "###,0.####")
            dr.Cells("BaseFi").Value = mFi : dr.Cells("DiscountedFi").Value = BFi : dr.Cells("Fi").Value = mTaxedFi
            dr.Cells("WBaseFi").Value = mWBFi
            dr.Cells("Discount").Value = mDisc : dr.Cells("WDiscount").Value = mWDisc
            dr.Cells("WDiscountedFi").Value = mWDFi
            dr.Cells("Tax").Value = mTax
            dr.Cells("WFi").Value = mWFi : dr.Cells("Fee").Value = mFee : dr.Cells("GheymatKol").Value = BFi * dblNum : dr.Cells("Amount").Value = dblAmount
        Next
        ' Calls the row-removed handler directly so its work runs again on the new cell values.
        dgv_RowsRemoved(dgv, Nothing)
    End Sub

    ''' <summary>
    ''' Applies one discount from txtDiscount to every visible row. cboDType index 1 means a fixed
    ''' amount per unit; any other index means a percentage.
    ''' </summary>
    Private Sub btnApplyDiscount_Click(sender As Object, e As EventArgs) Handles btnApplyDiscount.Click
        For Each dr As DataGridViewRow In dgv.Rows
            If Not dr.Visible Then Continue For
            Dim mWDisc As Object = txtDiscount.Text & " %" : If cboDType.SelectedIndex = 1 Then mWDisc = txtDiscount.Text & " ريال"
            ' Rows whose stored WDiscount label already matches are skipped. Option Compare Text
            ' makes this comparison case-insensitive.
            If mWDisc = dr.Cells("WDiscount").Value Then Continue For
            Dim dblRatio As Single = dr.Cells("Ratio").Value
            If dblRatio = 0 Then dblRatio = 1

            Dim dblNum As Single = Math.Abs(dr.Cells("Quantity").Value)
            Dim mBaseFi As Double = dr.Cells("BaseFi").Value, mDiscFi = mBaseFi
            ' Example: base 1000 at 10 percent gives 900; at a fixed 150 it gives 850. Commas are
            ' stripped before Val so grouped input parses.
            If cboDType.SelectedIndex = 1 Then mDiscFi = mBaseFi - Val(txtDiscount.Text.Replace(",", "")) Else mDiscFi = mBaseFi * ((100 - Val(txtDiscount.Text.Replace(",", ""))) / 100)
            Dim mDisc = (mBaseFi - mDiscFi) * dblNum
            Dim mTaxedFi = mDiscFi
            If dr.Cells("Fi").Value <> dr.Cells("DiscountedFi").Value Then
                If ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Field(Of Boolean)("Tax") Then
                    ' Worked case: a discounted fee of 900 with a registry tax of 9 gives
                    ' Math.Round(900 * 109 / 100) = 981. With a quantity of 3 that is 243 of tax.
                    mTaxedFi = Math.Round(mDiscFi * ((100 + GetRegistryValue("Settings", "txtTax", 0)) / 100))
                End If
            End If
            Dim mTax = (mTaxedFi - mDiscFi) * dblNum
            Dim mWDFi = WFiCalc(dblNum, dblRatio, ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("RUnit"), ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("WUnit"), mDiscFi)
            Dim mWFi = WFiCalc(dblNum, dblRatio, ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("RUnit"), ds.Tables("GName").Rows.Find(dr.Cells("Code").Value).Item("WUnit"), mTaxedFi)
            Dim dblAmount = Format(Math.Round(dblNum * mTaxedFi), "###,0.####")
            dr.Cells("DiscountedFi").Value = mDiscFi : dr.Cells("Fi").Value = mTaxedFi
            dr.Cells("Discount").Value = mDisc : dr.Cells("WDiscount").Value = mWDisc
            dr.Cells("WDiscountedFi").Value = mWDFi
            dr.Cells("Tax").Value = mTax
            dr.Cells("WFi").Value = mWFi : dr.Cells("GheymatKol").Value = mDiscFi * dblNum : dr.Cells("Amount").Value = dblAmount
        Next
        dgv_RowsRemoved(dgv, Nothing)
    End Sub

    Private Sub nudMtPercent_Leave(sender As Object, e As EventArgs) Handles nudMtPercent.Leave
        ' Records the last committed percent in Tag when focus leaves the control.
        nudMtPercent.Tag = nudMtPercent.Value
    End Sub

    ''' <summary>
    ''' Sums Amount over Credit rows joined to their Sanad for the selected person, up to the
    ''' invoice date, and shows the result as the prior balance. An empty or null sum shows as 0. A
    ''' tag of -2 or -22 adds the current amount to form the overall balance; -1 or -11 subtracts
    ''' it.
    ''' </summary>
    Private Sub cboPName_SelectedValueChanged1(sender As Object, e As EventArgs)
        If cboPName.ValueMember = "" Then Exit Sub
        If cboPName.SelectedValue Is Nothing Then Exit Sub
        ' Nothing is queried until the date box holds a valid date.
        If Not CheckDate(mskIDate) Then Exit Sub
        Dim PID = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue).Item("ID")
        Dim BedBesPre = Nothing
        Using dbCommand As New SqlCommand()
            dbCommand.CommandText = "SELECT sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where IDate<=@IDate and Credit.PID=@PID"
            dbCommand.Parameters.AddWithValue("@IDate", mskIDate.SelectedDate)
            dbCommand.Parameters.AddWithValue("@PID", PID)
            dbCommand.Connection = cnnAccounting : BedBesPre = dbCommand.ExecuteScalar()
        End Using
        If IsNothing(BedBesPre) OrElse IsDBNull(BedBesPre) Then BedBesPre = 0
        lblBedBes.Text = Format(BedBesPre, "###,0.####")
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -22 Then
            txtBedBesKol.Text = BedBesPre + Val(txtAmount.Text.Replace(",", ""))
        ElseIf pnlTop.Tag = -1 OrElse pnlTop.Tag = -11 Then
            txtBedBesKol.Text = BedBesPre - Val(txtAmount.Text.Replace(",", ""))
        End If
    End Sub

    ''' <summary>
    ''' Writes the price typed in cboFi back to the goods record through stpGood. The price goes in
    ''' a different argument position for tag -1 than for tag -2, and other tags do nothing. A
    ''' result below 1 stops before the message.
    ''' </summary>
    Private Sub btnUpdateFi_Click(sender As Object, e As EventArgs) Handles btnUpdateFi.Click
        If cboGName.SelectedValue Is Nothing Then Exit Sub
        Dim ptr = cboGName.SelectedValue, GID = ds.Tables("GName").Rows.Find(ptr).Item("ID")
        If pnlTop.Tag = -1 Then
            If stpGood(Enums.TriAction.Update, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Val(cboFi.Text.Replace(",", "")), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, GID, True) < 1 Then Exit Sub
            MsgBox("فی خرید  به روز شد", MsgBoxStyle.Information, "حسابداری فارس")
        ElseIf pnlTop.Tag = -2 Then
            If stpGood(Enums.TriAction.Update, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Val(cboFi.Text.Replace(",", "")), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, GID, True) < 1 Then Exit Sub
            MsgBox("فی فروش  به روز شد", MsgBoxStyle.Information, "حسابداری فارس")
        End If
        ' The goods list is reloaded, so the earlier selection is put back afterwards.
        FillcboGName(cboGName.Tag)
        cboGName.SelectedValue = ptr
    End Sub

    Private Sub txtOft_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOft.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtBedBes_TextChanged(sender As Object, e As EventArgs) Handles txtBedBes.TextChanged
        FormatCur(sender, False, False)
        If txtBedBes.Text.Contains("-") Then txtBedBes.ForeColor = Drawing.Color.Green Else txtBedBes.ResetForeColor()
        ' Same add-or-subtract rule as the balance lookup, but here it uses the grid sum in
        ' txtSum.
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -22 Then
            txtBedBesKol.Text = Val(txtBedBes.Text.Replace(",", "")) + Val(txtSum.Text.Replace(",", ""))
        ElseIf pnlTop.Tag = -1 OrElse pnlTop.Tag = -11 Then
            txtBedBesKol.Text = Val(txtBedBes.Text.Replace(",", "")) - Val(txtSum.Text.Replace(",", ""))
        End If
    End Sub

    Private Sub txtBedBesKol_TextChanged(sender As Object, e As EventArgs) Handles txtBedBesKol.TextChanged
        If txtBedBesKol.Text.Contains("-") Then txtBedBesKol.ForeColor = Drawing.Color.Green Else txtBedBesKol.ResetForeColor()
        FormatCur(sender, False, False)
    End Sub

    Private Sub chkSimilar_KeyDown(sender As Object, e As KeyEventArgs) Handles chkSimilar.KeyDown, chkDiscount.KeyDown
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboSName_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboSName.SelectedValueChanged
        ' Once both a store-side item and a goods item are selected, the quantity lookup reruns as
        ' if its button had been pressed.
        If sender.ValueMember = String.Empty OrElse sender.SelectedValue Is Nothing Then Exit Sub
        If cboGName.ValueMember = String.Empty OrElse cboGName.SelectedValue Is Nothing Then Exit Sub
        btnQuantity_Click(btnQuantity, EventArgs.Empty)
    End Sub

    Private Sub cboPName_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboPName.SelectedValueChanged

    End Sub

    Private Sub txtDiscountAmount_TextChanged(sender As Object, e As EventArgs) Handles txtDiscountAmount.TextChanged
        FormatCur(sender, False, True)
        txtPureSum.Text = Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", ""))
    End Sub

    ''' <summary>
    ''' Saves the invoice-level discount held in txtDiscountAmount.Tag and returns the net total it
    ''' leaves. Example: a Tag of 500 on a sum Tag of 10000 stores a value of -500 and 5 percent.
    ''' The new discount id c is passed to stpSHistory. Either insert returning below 1 makes the
    ''' function return Nothing.
    ''' </summary>
    Private Function AddDiscount() As Double?
        Dim PID As Object = 0
        If cboPName.SelectedValue IsNot Nothing Then PID = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue).Item("ID")
        Dim mValue = txtDiscountAmount.Tag * -1
        Dim mPercent = txtDiscountAmount.Tag * 100 / txtSum.Tag
        Dim c = stpDiscount(Enums.TriAction.Insert, txtSanadID.Text, PID, lblPName.Tag, mValue, mPercent, txtDescription.Text.Trim, cboPtName.SelectedValue, 0, True)
        If Val(c) < 1 Then Return Nothing
        If stpSHistory(cnnAccounting, Enums.TriAction.Insert, txtSanadID.Text, 0, 0, 0, 0, 0, 0, 0, 0, 0, c, 0, 0, True, TriState.False) < 1 Then Return Nothing
        ' The net total is positive for tags -2 and -22 and negated for every other tag.
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -22 Then
            txtPureSum.Tag = Val(txtPureSum.Text.Replace(",", ""))
        Else : txtPureSum.Tag = Val(txtPureSum.Text.Replace(",", "")) * -1
        End If
        Return txtPureSum.Tag
    End Function

    Private Sub txtPureSum_TextChanged(sender As Object, e As EventArgs) Handles txtPureSum.TextChanged
        FormatCur(sender, False, False)
        ' A negative net shows red and anything else shows green, the reverse of the balance
        ' boxes.
        If txtPureSum.Text.Contains("-") Then
            txtPureSum.ForeColor = Drawing.Color.Red
        Else
            txtPureSum.ForeColor = Drawing.Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Previews the line amount from the price in cboFi. The discount is subtracted only when the
    ''' box is checked and flag 15 is set: 1000 at 10 percent gives 900.
    ''' </summary>
    Private Sub chkDiscount_Leave(sender As Object, e As EventArgs) Handles chkDiscount.Leave
        Dim A = Val(cboFi.Text.Replace(",", ""))
        If chkDiscount.Checked AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
            If cboDType.SelectedIndex = 1 Then
                A -= Val(txtDiscount.Text.Replace(",", ""))
            Else
                A -= A * (Val(txtDiscount.Text.Replace(",", "")) / 100)
            End If
        End If
        txtAmount.Text = CalcAmount(A)
    End Sub

    Private Sub cboProp3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProp3.SelectedIndexChanged
        ' Copies the property text into the expiry date only when an item is chosen, the text is
        ' not the placeholder 0001/01/01, and it is a valid Persian date.
        If (cboProp3.SelectedIndex > -1) And (cboProp3.Text <> "0001/01/01") And PersianDate.Validate_PersianDate(cboProp3.Text) Then
            mskExpireDate.SelectedDate = cboProp3.Text
        End If
    End Sub

    'currency

    Private Sub setCurrency()
        ' Runs only when the flag at position 19 is set. Default currencies are sorted first, so
        ' they appear at the top of the list. A failed load ends the whole application.
        If strV.PadRight(20, "0").Substring(19, 1) Then
            ' This local DataSet hides the form's ds field, so the currency table never joins the
            ' form's shared tables.
            Dim ds As New DataSet
            If Not LoadData("select Title,ID from Currency  order by IsDefault desc", "currency", ds, cnnAccounting, True) Then End
            CmbCurrency.DataSource = ds.Tables("currency")
            CmbCurrency.DisplayMember = "Title"
            CmbCurrency.ValueMember = "ID"
            ' With no currencies, both the checkbox and the list are disabled.
            If ds.Tables("currency").Rows.Count = 0 Then
                Chkcurrency.Enabled = False
                CmbCurrency.Enabled = False
            Else
                Chkcurrency.Enabled = True
            End If


        End If

    End Sub

    Private Sub Chkcurrency_CheckedChanged(sender As Object, e As EventArgs) Handles Chkcurrency.CheckedChanged
        If Chkcurrency.Checked Then
            CmbCurrency.Enabled = True
            setCurrency()

        Else
            CmbCurrency.Enabled = False
            ' Unchecking unbinds the list, so checking it again reloads it from the database.
            CmbCurrency.DataSource = Nothing

        End If

    End Sub

    Private Sub frmInVoiceFF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The PC POS object is created on load, and its GetResponse event is routed to
        ' ResponseReady.
        pcposP = New Intek.PcPosLibrary.PCPOS()
        AddHandler pcposP.GetResponse, AddressOf ResponseReady
        If strV.PadRight(20, "0").Substring(19, 1) Then setCurrency()


    End Sub

End Class
