' Prepares the invoice form for one of four modes chosen by pnlTop.Tag (-1, -11, -2, -22), with
' pnlBottom.Tag and chkBnf picking variants within a mode. MeIni first sets per-mode styling, then
' checks insert or update rights through RCheck depending on Me.Tag, fills the lookup combos, and
' in update mode rebuilds the invoice lines in dgv from vewIVHistory through dgvRowAdd. Single
' characters of strV switch features on, and GetRegistryValue supplies filters, fonts and
' per-field tab stops. Any failed load, fill or rights check returns False before Me.Show is
' reached.
Option Compare Text
Partial Public Class frmInVoiceFF

    ''' <summary>
    ''' Returns True only on reaching the end; Exit Function on a denied right returns the Boolean
    ''' default False, as does each failed fill. Me.Tag, pnlTop.Tag, pnlBottom.Tag and
    ''' chkBnf.Checked are read from the first lines on, so the caller must set them before calling.
    ''' IVID is used only when Me.Tag is "Update"; SanadID only when chkBnf is unchecked.
    ''' </summary>
    Friend Function MeIni(Optional IVID As ULong = 0, Optional SanadID As ULong = 0) As Boolean
        If Not CYear Then pnlTop.Enabled = False

        pnlInsert.Tag = "Insert"
        Me.Text = MeText()
        If Not frmMain.rmnuPDetails.Enabled Then lblPDetails.Visible = False

        ' strV is padded with "0" to 20 characters so Substring never runs past its end; a padded
        ' "0" converts to False, leaving the feature off.
        If strV.PadRight(20, "0").Substring(12, 1) Then
            cboMtID.Enabled = True
            nudMtPercent.Enabled = True
        End If

        ' The fee controls appear only for mode -2 with chkBnf checked; in every other case Fee
        ' and gbxStatus are hidden.
        If chkBnf.Checked AndAlso pnlTop.Tag = -2 Then
            cboFee.Visible = True
            lblFee.Visible = True
            btnApplyFee.Visible = True
        Else
            Fee.Visible = False
            gbxStatus.Visible = False
        End If

        ' Modes -2 and -11 get one label text and modes -1 and -22 get the other.
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -11 Then lblLastFee.Text = "آخرین فی فروش" Else lblLastFee.Text = "آخرین فی خرید"
        ' Per-mode appearance: icon, palette colour and extra controls. Where the user lacks the
        ' right passed to RCheck, cboFi becomes a DropDownList, so a price can only be picked from
        ' the list and not typed.
        Select Case pnlTop.Tag
            Case -1
                If pnlBottom.Tag = 1 Then
                    If Not RCheck(CurrentUser_Value, 304, False) Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                    PictureBox1.BackgroundImage = My.Resources.shopping_cart_100
                Else
                    PictureBox1.BackgroundImage = My.Resources._105_128
                End If
                pnlTop.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Green
                pnlInsert.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Green
                pnlIBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Green
                pnlBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Green
                btnUpdateFi.Visible = True
                lblOft.Visible = True
                txtOft.Visible = True
                WBaseQuantity.Visible = True
                WOft.Visible = True
                btnBHIn.Enabled = False
            Case -11
                If Not RCheck(CurrentUser_Value, 504, False) Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                lblInvNo.Text &= " فروش"
                lblInvNo.Visible = True
                txtInvNo.Visible = True
                PictureBox1.BackgroundImage = My.Resources.sale_cancel_100
                btnBHIn.Enabled = False

            Case -2
                If pnlBottom.Tag = 1 Then
                    If Not RCheck(CurrentUser_Value, 404, False) Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                    PictureBox1.BackgroundImage = My.Resources.sale_100
                Else
                    If Not RCheck(CurrentUser_Value, 50004, False) Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                    PictureBox1.BackgroundImage = My.Resources._214_128
                End If
                pnlTop.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Blue
                pnlInsert.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Blue
                pnlIBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Blue
                pnlBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Blue
                ' Within mode -2 the top panel colour also tells the chkBnf variant apart.
                If chkBnf.Checked Then pnlTop.BackColor = System.Drawing.Color.LightBlue Else pnlTop.BackColor = System.Drawing.Color.YellowGreen
                btnUpdateFi.Visible = True
            Case -22
                If Not RCheck(CurrentUser_Value, 604, False) Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                lblInvNo.Text &= " خرید"
                lblInvNo.Visible = True
                txtInvNo.Visible = True
                pnlTop.BackColor = System.Drawing.Color.Aquamarine
                PictureBox1.BackgroundImage = My.Resources.shopping_cancel_cart_100
        End Select

        ' Rights checks differ between editing and inserting, and each mode or variant has its own
        ' right number. A False result ends MeIni with False before any data is loaded. Mode -1
        ' with pnlBottom.Tag other than 1 runs no check in either branch.
        If Me.Tag = "Update" Then
            Select Case pnlTop.Tag
                Case -1
                    If pnlBottom.Tag = 1 Then
                        If chkBnf.Checked Then
                            If Not RCheck(CurrentUser_Value, 302, True) Then Exit Function
                        Else
                            If Not RCheck(CurrentUser_Value, 300002, True) Then Exit Function
                        End If
                    Else
                        'دارایی
                    End If
                Case -11
                    If Not RCheck(CurrentUser_Value, 502, True) Then Exit Function
                Case -2
                    If pnlBottom.Tag = 1 Then
                        If chkBnf.Checked Then
                            If Not RCheck(CurrentUser_Value, 402, True) Then Exit Function
                        Else
                            If Not RCheck(CurrentUser_Value, 400002, True) Then Exit Function
                        End If
                    Else
                        If Not RCheck(CurrentUser_Value, 50002, True) Then Exit Function
                    End If
                Case -22
                    If Not RCheck(CurrentUser_Value, 602, True) Then Exit Function
            End Select
        Else
            Select Case pnlTop.Tag
                Case -1
                    If pnlBottom.Tag = 1 Then
                        If chkBnf.Checked Then
                            If Not RCheck(CurrentUser_Value, 301, True) Then Exit Function
                        Else
                            If Not RCheck(CurrentUser_Value, 300001, True) Then Exit Function
                        End If
                    Else
                        'دارایی
                    End If
                Case -11
                    If Not RCheck(CurrentUser_Value, 501, True) Then Exit Function
                Case -2
                    If pnlBottom.Tag = 1 Then
                        If chkBnf.Checked Then
                            If Not RCheck(CurrentUser_Value, 401, True) Then Exit Function
                        Else
                            If Not RCheck(CurrentUser_Value, 400001, True) Then Exit Function
                        End If
                    Else
                        If Not RCheck(CurrentUser_Value, 50001, True) Then Exit Function
                    End If
                Case -22
                    If Not RCheck(CurrentUser_Value, 601, True) Then Exit Function
            End Select
        End If
        ' Base height of the insert panel, e.g. cboPtName.Bottom 100 and pnlIBottom 40 give 150,
        ' or 175 when pnlProp1 is hidden.
        pnlInsert.Height = cboPtName.Bottom + pnlIBottom.Height + 10
        If pnlProp1.Visible = False Then pnlInsert.Height += 25

        Me.MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' Custom must hold at least one row: Row 0 supplies Key1..Key6 as tags and Prop1..Prop6 as
        ' captions for both the grid columns and the matching pnlPropN combos and labels.
        If LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) = False Then Exit Function
        For i = 1 To 6
            dgv.Columns("Prop" & i).Tag = ds.Tables("Custom").Rows(0).Item("Key" & i)
            dgv.Columns("Prop" & i).HeaderText = ds.Tables("Custom").Rows(0).Item("Prop" & i)
            pnlInsert.Controls.Item("pnlProp" & i).Controls.Item("cboProp" & i).Tag = ds.Tables("Custom").Rows(0).Item("Key" & i)
            pnlInsert.Controls.Item("pnlProp" & i).Controls.Item("lblProp" & i).Text = ds.Tables("Custom").Rows(0).Item("Prop" & i)
        Next
        ' The expiry date picker takes over cboProp3's tag so both refer to the same custom key.
        mskExpireDate.SelectedDate = cboProp3.SelectedText
        mskExpireDate.Tag = cboProp3.Tag
        ' The saved person and goods filters are kept in each combo's Tag; the TextUpdate handlers
        ' near the end are attached only when that Tag is not blank.
        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If FillcboPName(cboPName.Tag) = False Then Return False
        If FillcboDriver() = False Then Return False
        cboGName.Tag = GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name, String.Empty)
        If FillcboGName(cboGName.Tag) = False Then Return False
        If FillcboMtID() = False Then Return False
        ' With chkBnf checked, cboCName is filled normally. Otherwise the form is recast for
        ' moving goods between stores: storage names fill the list and payment controls are
        ' hidden.
        If chkBnf.Checked Then
            If FillcboCName() = False Then Return False
        Else
            If FillcboStorageName() = False Then Return False
            Using com As New SqlClient.SqlCommand
                ' Preselects the destination store from an existing line of the DID=-1 invoice
                ' with the same SanadID. Val turns SanadID into a number, so the default 0 is
                ' matched literally. ExecuteScalar gives Nothing when no row matches, and the
                ' selection is then left alone.
                com.CommandText = "SELECT [SID] FROM IVHistory where IVID IN(select ID from InVoice where DID=-1 AND SanadID=" & Val(SanadID) & ")"
                com.Connection = cnnAccounting
                Dim obj = com.ExecuteScalar
                If IsNothing(obj) = False AndAlso IsDBNull(obj) = False Then cboCName.SelectedValue = obj
            End Using
            lblCName.Text = "انبار مقصد:"
            btnPayment.Visible = False
            btnBHIn.Visible = False
            btnCredit.Visible = False
            gbxStatus.Visible = False
            lblForbtnCredit.Visible = False
            lblForbtnPosTerminal.Visible = False

            btnCash.Text = "انتقال"
            btnCash.BackgroundImage = My.Resources._185_48
            ToolTip1.SetToolTip(btnCash, "انتقال")
            ' The cash button and its label move to just right of btnClose to fill the gap left by
            ' the hidden buttons.
            lblForbtnCash.Left = btnClose.Right + 15
            pnlCash.Left = btnClose.Right
        End If
        If FillcboSName() = False Then Return False
        If FillcboPtName() = False Then Return False

        ' Update mode reloads the saved invoice. Each row rewrites the header controls (person,
        ' driver, date, code, SanadID and so on), so the last row's values remain, and each row
        ' adds one grid line.
        If Me.Tag = "Update" Then
            If chkBnf.Checked Then pnlCash.Enabled = False
            btnCredit.Enabled = False
            btnBHIn.Enabled = False
            txtIVID.Text = Val(IVID)
            If LoadData("select * from vewIVHistory where IVID=" & txtIVID.Text, "IVHistory", ds, cnnAccounting, True) = False Then Return False

            MouseWait()
            For Each dr As DataRow In ds.Tables("IVHistory").Rows
                ' A zero Ratio is written back as 1 before it reaches WTedadCalc, WFiCalc and the
                ' grid.
                If dr("Ratio") = 0 Then dr("Ratio") = 1
                Dim WTedad = WTedadCalc(Math.Abs(dr("Tedad")), dr("Ratio"), dr("RUnit"), dr("WUnit"))
                cboPName.Text = dr("IVPName") & dr("PName")

                If dr("driverCode") IsNot DBNull.Value Then
                    ' DataRowCollection.Find needs a primary key on the InFactDrv table in ds.
                    ' Rows without a driver code show the free-text driver name.
                    cboDriver.SelectedValue = ds.Tables("InFactDrv").Rows.Find(dr("driverCode"))("Code")
                Else
                    cboDriver.Text = dr("PDName").ToString
                End If

                txtDescription.Text = dr("IVDescription")
                mskIDate.SelectedDate = dr("IDate")
                mskIDate.Tag = Format(dr("ITime"), "HH:mm")
                txtCode.Text = dr("IVCode")
                txtSanadID.Text = dr("SanadID")
                nudMtPercent.Value = Val(dr("MtPercent"))
                cboGName.Text = dr("GName").ToString

                cboFi.Text = dr("FiMain").ToString
                ' WFiName joins a fixed prefix to the 1-based position of FiMain in cboFi. It is
                ' empty when the text matches no item (SelectedIndex -1).
                Dim WFiName As String = "فی فروش" & (cboFi.SelectedIndex + 1)
                If cboFi.SelectedIndex < 0 Then WFiName = String.Empty
                Dim DiscountValue As Double = dr("FiNP")
                Dim DiscountText As String = ""
                ' When Rial is set, the discount is shown as an amount; otherwise it is shown as a
                ' percentage of FiNP. Example: FiNP 200 and DiscountedFi 150 give 50 as an amount,
                ' or 50 × 100/200 = 25 as a percentage.
                If dr("Rial") Then
                    DiscountValue = Math.Abs(dr("FiNP") - dr("DiscountedFi"))
                    DiscountText = DiscountValue & " ريال"
                Else
                    DiscountValue = Math.Abs(dr("FiNP") - dr("DiscountedFi")) * (100 / dr("FiNP"))
                    DiscountText = DiscountValue & " %"
                End If
                ' Line totals use the absolute quantity, so a stored negative Tedad yields
                ' positive amounts. With Tedad -3, FiNP 200, DiscountedFi 150 and Fi 165: discount
                ' 50 × 3 = 150, tax (165 − 150) × 3 = 45, pure sum round(3 × 165) = 495.
                Dim WDiscount = (dr("FiNP") - dr("DiscountedFi")) * Math.Abs(dr("Tedad"))
                Dim TaxAmount As Double = 0
                If dr("Fi") <> dr("DiscountedFi") Then TaxAmount = (dr("Fi") - dr("DiscountedFi")) * Math.Abs(dr("Tedad"))

                ' Unlike the totals above, WFiCalc receives the signed Tedad.
                Dim WWFi = WFiCalc(dr("Tedad"), dr("Ratio"), dr("RUnit"), dr("WUnit"), dr("FiNP"))
                Dim WWDiscountedFi = WFiCalc(dr("Tedad"), dr("Ratio"), dr("RUnit"), dr("WUnit"), dr("DiscountedFi"))
                Dim WHWFi = WFiCalc(dr("Tedad"), dr("Ratio"), dr("RUnit"), dr("WUnit"), dr("Fi"))
                Dim WHPureSum As Double = Math.Round(Math.Abs(dr("Tedad")) * dr("Fi"))

                ' Null SpecialCode, GGName, SName and PtName become empty strings. FiMain falls
                ' back to Fi and Currency_id to -1.
                dgvRowAdd(dgv.RowCount, dr("GCode"), IIf(IsDBNull(dr("SpecialCode")), String.Empty, dr("SpecialCode")), dr("GName"), dr("GID"), IIf(IsDBNull(dr("GGName")), String.Empty, dr("GGName")),
                          dr("Ratio"), dr("BaseQuantity"), dr("Oft"), dr("RUnit"), dr("WUnit"), dr("FiNP"), dr("DiscountedFi"), dr("Fi"), WDiscount, DiscountText, TaxAmount, WFiName, IIf(IsDBNull(dr("SName")), String.Empty, dr("SName")), dr("SID"),
                          IIf(IsDBNull(dr("PtName")), String.Empty, dr("PtName")), dr("PtID"), dr("Prop1"), dr("Prop2"), dr("Prop3"), dr("Prop4"), dr("Prop5"), dr("Prop6"), dr("HMtPercent"), dr("IVHDescription"), WHPureSum, dr("IVHID"), IIf(IsDBNull(dr("FiMain")), dr("Fi"), dr("FiMain")), dr("Currency"), IIf(IsDBNull(dr("Currency_id")), -1, dr("Currency_id")), "")
                cboMtID.SelectedValue = CLng(Val(dr("MtID")))
                rdbTemporary.Checked = Not dr("Lock")
                ' A non-empty Price2 on any row fills txtPrice2 and ticks chkPrice2; an empty one
                ' leaves them as they were.
                If dr("Price2") <> "" Then
                    txtPrice2.Text = dr("Price2")
                    chkPrice2.Checked = True
                End If
            Next
            Dim Amount
            Using Com As New SqlClient.SqlCommand
                ' SUM over no matching Discount rows returns NULL, which the next check turns into
                ' 0.
                Com.CommandText = "select sum(Amount) from Discount where SanadID=@SanadID"
                Com.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                Com.Connection = cnnAccounting
                Amount = Com.ExecuteScalar

            End Using
            If IsNothing(Amount) OrElse IsDBNull(Amount) Then Amount = 0
            txtDiscountAmount.Text = Amount
            ' OldPayAmount is the grid total minus the discount, with thousands separators removed
            ' before Val. For example "1,250,000" and "50,000" give 1200000. It reads txtSum after
            ' all rows have been added.
            OldPayAmount = Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", ""))
            ' Clears the item entry fields filled by the last loaded row, so the next line starts
            ' blank.
            cboGName.SelectedIndex = -1
            cboFi.Text = ""
            txtTedad.Clear()
            MouseUnWait()
        Else
            ' A new invoice takes the date shown on the main form and the next code from
            ' GetLastCode.
            mskIDate.SelectedDate = frmMain.lblNow.Text
            txtCode.Text = GetLastCode(False)
        End If
        ' The digit at position 6 of strV, compared as a number, sets how many custom properties
        ' are shown. For example, 4 shows grid columns Prop1–Prop4 and panels 1–4. The digit "0",
        ' which also comes from padding, shows none.
        If strV <> String.Empty AndAlso Not strV.EndsWith("Demo") Then
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then dgv.Columns("Prop1").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then dgv.Columns("Prop2").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then dgv.Columns("Prop3").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then dgv.Columns("Prop4").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then dgv.Columns("Prop5").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then dgv.Columns("Prop6").Visible = True

            ' ii is a class-level counter, so panel numbering continues from its value on entry.
            ' The insert panel grows by 32 only for the first and fourth panels, giving up to two
            ' rows of three.
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then
                ii += 1
                pnlInsert.Controls.Item("pnlProp" & ii).Visible = True
                pnlInsert.Height += 32
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then
                ii += 1
                pnlInsert.Controls.Item("pnlProp" & ii).Visible = True
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then
                ii += 1
                pnlInsert.Controls.Item("pnlProp" & ii).Visible = True
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then
                ii += 1
                pnlInsert.Controls.Item("pnlProp" & ii).Visible = True
                pnlInsert.Height += 32
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then
                ii += 1
                pnlInsert.Controls.Item("pnlProp" & ii).Visible = True
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then
                ii += 1
                pnlInsert.Controls.Item("pnlProp" & ii).Visible = True
            End If
        End If
        ' The grid fills the space between the insert and bottom panels. This must run after every
        ' height change above, or it would overlap or leave a gap.
        dgv.Top = pnlInsert.Bottom + 1
        dgv.Height = pnlBottom.Top - pnlInsert.Bottom - 1
        ' The print choice is saved separately for each mode, under a registry key named after
        ' pnlTop.Tag.
        chkPrint.Checked = GetRegistryValue(pnlTop.Tag.ToString, "Checked", False)

        cboFee.SelectedIndex = 0

        Dim wstyle As FontStyle = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then wstyle = FontStyle.Bold
        dgv.Font = New System.Drawing.Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), wstyle)
        ' AndAlso binds tighter than OrElse, so this reads as (mode -1/-11 with right 8002) OrElse
        ' (mode -2/-22 with right 8001 and the strV flag at position 15). The strV flag therefore
        ' applies only to the second group.
        If (pnlTop.Tag = -1 OrElse pnlTop.Tag = -11) AndAlso RCheck(CurrentUser_Value, 8002, False) OrElse (pnlTop.Tag = -2 OrElse pnlTop.Tag = -22) AndAlso RCheck(CurrentUser_Value, 8001, False) AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
            WDiscount.Visible = True
            WDiscountedFi.Visible = True
            ' The discount checkbox is cleared for modes -1 and -11 only; modes -2 and -22 keep
            ' its current state.
            If pnlTop.Tag = -1 OrElse pnlTop.Tag = -11 Then chkDiscount.Checked = False
            txtDiscount.Enabled = True
            cboDType.Enabled = True
            btnApplyDiscount.Enabled = True
            txtDiscount.Clear()
            cboDType.SelectedIndex = 0
            lblWDiscount.Visible = True
            txtWDiscount.Visible = True
            lblDiscountAmount.Visible = True
            txtDiscountAmount.Visible = True
            txtPureSum.Visible = True
        End If
        ' chkSimilar is remembered per form name and mode, with its current state as the default.
        chkSimilar.Checked = GetRegistryValue(Me.Name & pnlTop.Tag, chkSimilar.Name, chkSimilar.Checked)
        ' The form is shown before focusing, because Focus has no effect on a control that is not
        ' yet visible.
        Me.Show()
        cboPName.Focus()
        FocusFirstField()
        ' Each field's TabStop comes from a Settings\IV key named after the control minus its
        ' three-letter prefix, e.g. "cboPName" → "PName", and defaults to True. The quantity key
        ' also governs txtOft, and the discount key also governs cboDType.
        If Not CBool(GetRegistryValue("Settings\IV", cboPName.Name.Substring(3), True)) Then cboPName.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboDriver.Name.Substring(3), True)) Then cboDriver.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboFee.Name.Substring(3), True)) Then cboFee.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", mskIDate.Name.Substring(3), True)) Then mskIDate.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", txtCode.Name.Substring(3), True)) Then txtCode.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", txtDescription.Name.Substring(3), True)) Then txtDescription.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboMtID.Name.Substring(3), True)) Then cboMtID.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", nudMtPercent.Name.Substring(3), True)) Then nudMtPercent.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboUnit.Name.Substring(3), True)) Then cboUnit.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboFi.Name.Substring(3), True)) Then cboFi.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", txtTedad.Name.Substring(3), True)) Then
            txtTedad.TabStop = False
            txtOft.TabStop = False
        End If
        If Not CBool(GetRegistryValue("Settings\IV", cboSName.Name.Substring(3), True)) Then cboSName.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboPtName.Name.Substring(3), True)) Then cboPtName.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboProp1.Name.Substring(3), True)) Then cboProp1.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboProp2.Name.Substring(3), True)) Then cboProp2.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboProp3.Name.Substring(3), True)) Then cboProp3.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboProp4.Name.Substring(3), True)) Then cboProp4.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboProp5.Name.Substring(3), True)) Then cboProp5.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", cboProp6.Name.Substring(3), True)) Then cboProp6.TabStop = False
        If Not CBool(GetRegistryValue("Settings\IV", txtGSDescription.Name.Substring(3), True)) Then txtGSDescription.TabStop = False

        If Not CBool(GetRegistryValue("Settings\IV", txtDiscount.Name.Substring(3), True)) Then
            txtDiscount.TabStop = False
            cboDType.TabStop = False
        End If

        ' The expiry date picker follows cboProp3's tab setting, since both share the same custom
        ' key.
        If cboProp3.TabStop = False Then mskExpireDate.TabStop = False
        ' Only a new invoice starts with an empty person; in update mode the loaded person text is
        ' kept.
        If Me.Tag <> "Update" Then
            cboPName.SelectedIndex = -1
            cboPName.Text = String.Empty
        End If
        If String.IsNullOrWhiteSpace(cboPName.Tag) = False Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        cboGName.SelectedIndex = -1
        cboGName.Text = String.Empty
        If String.IsNullOrWhiteSpace(cboGName.Tag) = False Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate
        cboGName.DropDownHeight = 145
        cboPName.DropDownHeight = 145
        ' An invoice dated before the main form's current date is locked against header edits
        ' unless the user holds right 50000.
        If mskIDate.SelectedDate < frmMain.lblNow.Text AndAlso RCheck(CurrentUser_Value, 50000, False) = False Then pnlTop.Enabled = False
        Return True
    End Function

End Class
