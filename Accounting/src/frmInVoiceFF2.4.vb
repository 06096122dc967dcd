' Prepares the invoice form for one of four document kinds chosen by pnlTop.Tag (-1, -11, -2,
' -22), refined by pnlBottom.Tag and chkBnf, and then shows it. MeIni styles the form for that
' kind and checks the user's rights through RCheck. It returns False, leaving the form unshown, on
' the first failed right check or data load. It then fills the lookup combos and the property
' captions from the Custom table, and either rebuilds header and grid from vewIVHistory rows
' (Me.Tag "Update") or starts a fresh invoice. Option Compare Text makes every string = and <>
' here, including the Me.Tag tests and the date comparison, a case-insensitive text comparison.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Math
Imports System.ServiceModel
Imports ZalleNix

Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' IVID is read only in update mode, to select the invoice rows. SanadID is read only in the
    ''' non-chkBnf branch, to find the destination storage. Callers must set pnlTop.Tag,
    ''' pnlBottom.Tag, chkBnf and Me.Tag before calling, since every branch below reads them.
    ''' </summary>
    Friend Function MeIni(Optional ByVal IVID As ULong = 0, Optional ByVal SanadID As ULong = 0) As Boolean
        ' When CYear is False the header panel is locked; the back-dated check at the end can also
        ' lock it.
        If CYear = False Then pnlTop.Enabled = False
        pnlInsert.Tag = "Insert"
        Me.Text = MeText()
        If frmMain.rmnuPDetails.Enabled = False Then lblPDetails.Visible = False
        ' strV is padded with "0" to 20 characters so Substring never runs past its end. The
        ' character at index 12 is converted to Boolean, so "0" leaves cboMtID and nudMtPercent
        ' disabled and any other digit enables them.
        If strV.PadRight(20, "0").Substring(12, 1) Then
            cboMtID.Enabled = True
            nudMtPercent.Enabled = True
        End If

        ' The Fee column and status box remain only for kind -2 with chkBnf checked; every other
        ' combination hides them.
        If chkBnf.Checked = False OrElse pnlTop.Tag <> -2 Then
            Fee.Visible = False
            gbxStatus.Visible = False
        End If
        ' Kinds -2 and -11 caption the label as the last sale fee; all others as the last purchase
        ' fee.
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -11 Then
            lblLastFee.Text = "آخرین فی فروش"
        Else
            lblLastFee.Text = "آخرین فی خرید"
        End If

        ' This Select only sets appearance; RCheck is called with False, and a failed right only
        ' turns cboFi into a DropDownList, so a fee can be picked but not typed.
        Select Case pnlTop.Tag
            Case -1
                If pnlBottom.Tag = 1 Then
                    If RCheck(CurrentUser_Value, 304, False) = False Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                    PictureBox1.BackgroundImage = My.Resources.shopping_cart_100
                Else
                    PictureBox1.BackgroundImage = My.Resources._105_128
                End If
                pnlTop.PaletteMode = Utility.Controls.PaletteStyle.PaletteColor.Orange
                pnlInsert.PaletteMode = Utility.Controls.PaletteStyle.PaletteColor.Orange
                pnlIBottom.PaletteMode = Utility.Controls.PaletteStyle.PaletteColor.Orange
                pnlBottom.PaletteMode = Utility.Controls.PaletteStyle.PaletteColor.Orange
                btnUpdateFi.Visible = True
                lblOft.Visible = True
                txtOft.Visible = True
                WBaseQuantity.Visible = True
                WOft.Visible = True
                btnBHIn.Enabled = False
            Case -11
                If RCheck(CurrentUser_Value, 504, False) = False Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                ' Kinds -11 and -22 show txtInvNo and extend lblInvNo's caption with the sale or
                ' purchase word.
                lblInvNo.Text &= " فروش"
                lblInvNo.Visible = True
                txtInvNo.Visible = True
                PictureBox1.BackgroundImage = My.Resources.sale_cancel_100
                btnBHIn.Enabled = False
            Case -2
                If pnlBottom.Tag = 1 Then
                    If RCheck(CurrentUser_Value, 404, False) = False Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                    PictureBox1.BackgroundImage = My.Resources.sale_100
                Else
                    If RCheck(CurrentUser_Value, 50004, False) = False Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                    PictureBox1.BackgroundImage = My.Resources._214_128
                End If
                pnlTop.PaletteMode = Utility.Controls.PaletteStyle.PaletteColor.Blue
                pnlInsert.PaletteMode = Utility.Controls.PaletteStyle.PaletteColor.Blue
                pnlIBottom.PaletteMode = Utility.Controls.PaletteStyle.PaletteColor.Blue
                pnlBottom.PaletteMode = Utility.Controls.PaletteStyle.PaletteColor.Blue

                ' For kind -2 the top panel colour tells chkBnf invoices (light blue) apart from
                ' the rest (yellow-green).
                If chkBnf.Checked = True Then
                    pnlTop.BackColor = Color.LightBlue
                Else
                    pnlTop.BackColor = Color.YellowGreen
                End If
                btnUpdateFi.Visible = True
            Case -22
                If RCheck(CurrentUser_Value, 604, False) = False Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
                lblInvNo.Text &= " خرید"
                lblInvNo.Visible = True
                txtInvNo.Visible = True
                pnlTop.BackColor = Color.Aquamarine
                PictureBox1.BackgroundImage = My.Resources.shopping_cancel_cart_100
        End Select

        ' For each kind the update branch checks a code ending in 2 and the insert branch the
        ' matching code ending in 1 (302/301, 502/501, 400002/400001 and so on). A failed check
        ' returns False before any data loads. Kind -1 with pnlBottom.Tag other than 1 checks no
        ' right.
        If Me.Tag = "Update" Then
            Select Case pnlTop.Tag
                Case -1
                    If pnlBottom.Tag = 1 Then
                        If chkBnf.Checked Then 'خرید یارانه ای
                            If RCheck(CurrentUser_Value, 302, True) = False Then Return False
                        Else
                            If RCheck(CurrentUser_Value, 300002, True) = False Then Return False
                        End If
                    Else 'در راه
                    End If
                Case -11
                    If RCheck(CurrentUser_Value, 502, True) = False Then Return False
                Case -2 'فاکتور فروش
                    If pnlBottom.Tag = 1 Then
                        If chkBnf.Checked Then  'فروش یارانه ای
                            If RCheck(CurrentUser_Value, 402, True) = False Then Return False
                        Else
                            If RCheck(CurrentUser_Value, 400002, True) = False Then Return False
                        End If
                    Else
                        If RCheck(CurrentUser_Value, 50002, True) = False Then Return False
                    End If
                Case -22
                    If RCheck(CurrentUser_Value, 602, True) = False Then Return False
            End Select
        Else
            Select Case pnlTop.Tag
                Case -1
                    If pnlBottom.Tag = 1 Then
                        If chkBnf.Checked Then 'خرید یارانه ای
                            If RCheck(CurrentUser_Value, 301, True) = False Then Return False
                        Else
                            If RCheck(CurrentUser_Value, 300001, True) = False Then Return False
                        End If
                    Else 'در راه
                    End If
                Case -11
                    If RCheck(CurrentUser_Value, 501, True) = False Then Return False
                Case -2
                    If pnlBottom.Tag = 1 Then
                        If chkBnf.Checked Then 'فروش یارانه ای
                            If RCheck(CurrentUser_Value, 401, True) = False Then Return False
                        Else
                            If RCheck(CurrentUser_Value, 400001, True) = False Then Return False
                        End If
                    Else
                        If RCheck(CurrentUser_Value, 50001, True) = False Then Return False
                    End If
                Case -22
                    If RCheck(CurrentUser_Value, 601, True) = False Then Return False
            End Select
        End If

        ' The insert panel is sized from the last input row plus the bottom strip and a 10-pixel
        ' margin, with 25 more when pnlProp1 is hidden; property rows added later grow it further.
        pnlInsert.Height = cboPtName.Bottom + pnlIBottom.Height + 10
        If pnlProp1.Visible = False Then pnlInsert.Height += 25
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        ' Custom must hold at least one row. Its row 0 supplies Key1..Key6 and Prop1..Prop6, which
        ' become the tag and caption of each grid column PropN and of cboPropN/lblPropN inside
        ' pnlPropN.
        If LoadData("select * from Custom", "Custom", ds, cnnAccounting, True) = False Then Return False
        For i As Integer = 1 To 6
            dgv.Columns("Prop" & i).Tag = ds.Tables("Custom").Rows.Item(0).Item("Key" & i)
            dgv.Columns("Prop" & i).HeaderText = CStr(ds.Tables("Custom").Rows.Item(0).Item("Prop" & i))
            pnlInsert.Controls("pnlProp" & i).Controls("cboProp" & i).Tag = ds.Tables("Custom").Rows.Item(0).Item("Key" & i)
            pnlInsert.Controls("pnlProp" & i).Controls("lblProp" & i).Text = CStr(ds.Tables("Custom").Rows.Item(0).Item("Prop" & i))
        Next
        ' cboProp3 doubles as the expiry date: mskExpireDate takes its selected text and the same
        ' key tag, and later its tab setting.
        mskExpireDate.SelectedDate = cboProp3.SelectedText
        mskExpireDate.Tag = cboProp3.Tag

        ' The saved person filter is kept in cboPName.Tag. It narrows FillcboPName and, when not
        ' blank, turns on the TextUpdate handler near the end. cboGName's goods filter works the
        ' same way.
        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If FillcboPName(cboPName.Tag) = False Then Return False
        If FillcboDriver() = False Then Return False
        cboGName.Tag = GetRegistryValue("Settings", frmSettings.cboGoodFilter.Name, String.Empty)
        If FillcboGName(cboGName.Tag) = False Then Return False
        If FillcboMtID() = False Then Return False
        ' With chkBnf checked the destination combo comes from FillcboCName. Otherwise the form
        ' becomes a storage transfer: cboCName is relabelled as destination storage, the payment
        ' buttons are hidden and btnCash becomes the transfer button.
        If chkBnf.Checked = True Then
            If FillcboCName() = False Then Return False
        Else
            If FillcboStorageName() = False Then Return False
            Using cmd As New SqlClient.SqlCommand
                ' The destination storage is read from the IVHistory rows of the DID=-1 invoice
                ' sharing this SanadID, and Val keeps the concatenated value numeric. If no row
                ' matches, ExecuteScalar returns Nothing and the selection is left unchanged.
                cmd.CommandText = "SELECT [SID] FROM IVHistory where IVID IN(select ID from InVoice where DID=-1 AND SanadID=" & Val(SanadID) & ")"
                cmd.Connection = cnnAccounting
                Dim o As Object = cmd.ExecuteScalar
                If IsNothing(o) = False AndAlso IsDBNull(o) = False Then cboCName.SelectedValue = o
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
            ' With the payment buttons hidden, the cash panel and its caption move to sit just
            ' right of btnClose.
            lblForbtnCash.Left = btnClose.Right + 15
            pnlCash.Left = btnClose.Right
        End If
        If FillcboSName() = False Then Return False
        If FillcboPtName() = False Then Return False

        ' Update mode disables the credit and btnBHIn buttons, and the cash panel for chkBnf
        ' invoices. txtIVID takes Val(IVID), and that text is what the row query concatenates.
        If Me.Tag = "Update" Then
            If chkBnf.Checked = True Then pnlCash.Enabled = False
            btnCredit.Enabled = False
            btnBHIn.Enabled = False
            txtIVID.Text = Val(IVID)
            If LoadData("select * from vewIVHistory where IVID=" & txtIVID.Text, "IVHistory", ds, cnnAccounting, True) = False Then Return False
            MouseWait()
            ' Every row rewrites the same header controls, so the header ends up holding the last
            ' row's values; only the grid gets one line per row.
            For Each r As DataRow In ds.Tables("IVHistory").Rows
                ' A zero Ratio is replaced by 1 in the DataSet row itself, before it reaches
                ' WTedadCalc, WFiCalc and the grid.
                If r!Ratio = 0 Then r!Ratio = 1
                Dim s As String = WTedadCalc(Abs(r!Tedad), r!Ratio, r!RUnit, r!WUnit)
                cboPName.Text = r!IVPName & r!PName
                ' A stored driver code is resolved through InFactDrv.Rows.Find, which needs that
                ' table to have a primary key and a row for the code. Without a code, the
                ' free-text driver name is shown instead.
                If r!driverCode IsNot DBNull.Value Then
                    cboDriver.SelectedValue = ds.Tables("InFactDrv").Rows.Find(r!driverCode).Item("Code")
                Else
                    cboDriver.Text = r!PDName.ToString
                End If
                txtDescription.Text = CStr(r!IVDescription)
                mskIDate.SelectedDate = CStr(r!IDate)
                mskIDate.Tag = Format(r!ITime, "HH:mm")
                txtCode.Text = CStr(r!IVCode)
                txtSanadID.Text = CStr(r!SanadID)
                nudMtPercent.Value = Val(r!MtPercent)
                cboGName.Text = r!GName.ToString
                cboFi.Text = r!FiMain.ToString
                ' F is the fee-list caption of the matched cboFi entry: index 1 gives the sale-fee
                ' caption followed by 2. When FiMain matches no entry, SelectedIndex is -1 and F
                ' is cleared.
                Dim F As String = "فی فروش" & cboFi.SelectedIndex + 1
                If cboFi.SelectedIndex < 0 Then F = String.Empty
                Dim DiscountValue As Double = r!FiNP
                Dim DiscountText As String = ""
                ' The per-unit discount is FiNP minus DiscountedFi. With Rial set it is shown as
                ' an amount, otherwise as a percentage of FiNP. For example, FiNP 1000 and
                ' DiscountedFi 900 give "100 ريال", or 100 × (100/1000) = "10 %".
                If r!Rial Then
                    DiscountValue = Abs(r!FiNP - r!DiscountedFi)
                    DiscountText = DiscountValue & " ريال"
                Else
                    DiscountValue = Abs(r!FiNP - r!DiscountedFi) * (100 / r!FiNP)
                    DiscountText = DiscountValue & " %"
                End If
                ' w is the row's total discount; the per-unit 100 with Tedad -5 gives 500, because
                ' Abs drops the quantity's sign.
                Dim w = Abs(r!FiNP - r!DiscountedFi) * Abs(r!Tedad)
                Dim TaxAmount As Double = 0
                ' TaxAmount is the gap between Fi and DiscountedFi times the quantity, and stays 0
                ' when the two are equal. Fi 981, DiscountedFi 900 and Tedad 5 give 405, and Price
                ' becomes round(5 × 981) = 4905.
                If r!Fi <> r!DiscountedFi Then
                    TaxAmount = Abs(r!Fi - r!DiscountedFi) * Abs(r!Tedad)
                End If
                Dim Wfi As String = WFiCalc(r!Tedad, r!Ratio, r!RUnit, r!WUnit, r!FiNP)
                Dim WfiInv As String = WFiCalc(r!Tedad, r!Ratio, r!RUnit, r!WUnit, r!DiscountedFi)
                Dim WfiLastProduct As String = WFiCalc(r!Tedad, r!Ratio, r!RUnit, r!WUnit, r!Fi)
                Dim Price As Double = Math.Round(Abs(r!Tedad) * r!Fi)
                ' Each row is appended at index dgv.RowCount. Null SpecialCode, GGName and SName
                ' become empty strings, a null FiMain falls back to Fi, and a null Currency_id
                ' becomes -1.
                dgvRowAdd(dgv.RowCount, r!GCode,
                      IIf(IsDBNull(r!SpecialCode), String.Empty, r!SpecialCode),
                      r!GName,
                      r!GID,
                      IIf(IsDBNull(r!GGName), String.Empty, r!GGName),
                      r!Ratio,
                      r!BaseQuantity,
                      r!Oft,
                      r!RUnit, r!WUnit, r!FiNP, r!DiscountedFi, r!Fi, w, DiscountText, TaxAmount, F, IIf(IsDBNull(r!SName), String.Empty, r!SName), r!SID, r!PtName, r!PtID, r!Prop1, r!Prop2, r!Prop3, r!Prop4, r!Prop5, r!Prop6, CDbl(r!HMtPercent), r!IVHDescription, Price, r!IVHID, IIf(IsDBNull(r!FiMain), r!Fi, r!FiMain), r!Currency, IIf(IsDBNull(r!Currency_id), -1, r!Currency_id), "")
                cboMtID.SelectedValue = CLng(Val(r!MtID))
                ' rdbTemporary is checked for an unlocked invoice. A non-empty Price2 fills
                ' txtPrice2 and ticks chkPrice2.
                rdbTemporary.Checked = Not r!Lock
                If r!Price2 <> "" Then
                    txtPrice2.Text = CStr(r!Price2)
                    chkPrice2.Checked = True
                End If
            Next
            Dim DisAmount
            Using cmd As New SqlClient.SqlCommand
                ' Invoice-level discounts are summed from Discount for the loaded SanadID; SUM
                ' over no rows yields DBNull, which becomes 0 below.
                cmd.CommandText = "select sum(Amount) from Discount where SanadID=@SanadID"
                cmd.Parameters.AddWithValue("@SanadID", txtSanadID.Text)
                cmd.Connection = cnnAccounting
                DisAmount = cmd.ExecuteScalar
            End Using
            If IsNothing(DisAmount) OrElse IsDBNull(DisAmount) Then DisAmount = 0
            txtDiscountAmount.Text = DisAmount
            ' OldPayAmount keeps the payable total as loaded: txtSum after the rows are added,
            ' minus the discount, with commas stripped, so "1,250,000" and "50,000" give 1200000.
            OldPayAmount = Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", ""))
            ' The loop left the last row's goods and fee in the entry fields; clearing them lets
            ' the next entry start empty.
            cboGName.SelectedIndex = -1
            cboFi.Text = ""
            txtTedad.Clear()
            MouseUnWait()
        Else
            ' A new invoice takes today's date from the main form's clock label and its next code
            ' from GetLastCode.
            mskIDate.SelectedDate = frmMain.lblNow.Text
            txtCode.Text = GetLastCode(False)
        End If
        ' Digit 6 of the padded strV is the number of property columns to show, from 0 to 6,
        ' compared as a number, so "3" shows Prop1 to Prop3. A blank strV, or one ending in Demo,
        ' shows none.
        If strV <> String.Empty AndAlso Not strV.EndsWith("Demo") Then
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then dgv.Columns("Prop1").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then dgv.Columns("Prop2").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then dgv.Columns("Prop3").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then dgv.Columns("Prop4").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then dgv.Columns("Prop5").Visible = True
            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then dgv.Columns("Prop6").Visible = True
            ' Panels are revealed through the counter ii, which is not reset here, so it must
            ' start at 0 for pnlProp1 to come first. The panel grows 32 only on the first and
            ' fourth panel, so digit 3 adds 32 and digit 6 adds 64.
            If strV.PadRight(20, "0").Substring(6, 1) >= 1 Then
                ii += 1
                pnlInsert.Controls("pnlProp" & ii).Visible = True
                pnlInsert.Height += 32
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 2 Then
                ii += 1
                pnlInsert.Controls("pnlProp" & ii).Visible = True
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 3 Then
                ii += 1
                pnlInsert.Controls("pnlProp" & ii).Visible = True
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 4 Then
                ii += 1
                pnlInsert.Controls("pnlProp" & ii).Visible = True
                pnlInsert.Height += 32
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 5 Then
                ii += 1
                pnlInsert.Controls("pnlProp" & ii).Visible = True
            End If
            If strV.PadRight(20, "0").Substring(6, 1) >= 6 Then
                ii += 1
                pnlInsert.Controls("pnlProp" & ii).Visible = True
            End If
        End If

        ' The grid is placed after all height changes, filling the gap between the insert panel
        ' and the bottom panel.
        dgv.Top = pnlInsert.Bottom + 1
        dgv.Height = pnlBottom.Top - pnlInsert.Bottom - 1
        ' The print choice is remembered per document kind, keyed by pnlTop.Tag.
        chkPrint.Checked = GetRegistryValue(pnlTop.Tag.ToString, "Checked", False)
        cboFee.SelectedIndex = 0
        Dim dgvFontStyle As FontStyle = FontStyle.Regular
        If GetRegistryValue("Settings", "FontStyle", 0) = 1 Then dgvFontStyle = FontStyle.Bold
        ' The grid keeps the form's font name but takes its size from the registry; FontStyle 1
        ' makes it bold.
        dgv.Font = New Font(Me.Font.Name, GetRegistryValue("Settings", "FontSize", Me.Font.Size), dgvFontStyle)
        ' AndAlso binds tighter than OrElse, so this reads as (kind -1 or -11 with right 8002) or
        ' (kind -2 or -22 with right 8001 and strV digit 15 nonzero). The strV digit therefore
        ' gates only the second group.
        If (pnlTop.Tag = -1 OrElse pnlTop.Tag = -11) AndAlso RCheck(CurrentUser_Value, 8002, False) OrElse
            (pnlTop.Tag = -2 OrElse pnlTop.Tag = -22) AndAlso RCheck(CurrentUser_Value, 8001, False) AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
            WDiscount.Visible = True
            WDiscountedFi.Visible = True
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
        ' chkSimilar is remembered per form name and kind, defaulting to its designer state.
        chkSimilar.Checked = GetRegistryValue(Me.Name & pnlTop.Tag, chkSimilar.Name, chkSimilar.Checked)
        ' Show runs before the focus calls because Focus has an effect only on a visible control.
        MyBase.Show()
        cboPName.Focus()
        FocusFirstField()
        ' A field drops out of the tab order when the Settings\IV value named after the control,
        ' minus its three-letter prefix, is False; for example, cboPName reads "PName". In a
        ' single-line If the statement after ':' is also conditional, so txtOft follows txtTedad
        ' and cboDType follows txtDiscount.
        If GetRegistryValue("Settings\IV", cboPName.Name.Substring(3), True) = False Then cboPName.TabStop = False
        If GetRegistryValue("Settings\IV", cboDriver.Name.Substring(3), True) = False Then cboDriver.TabStop = False
        If GetRegistryValue("Settings\IV", cboFee.Name.Substring(3), True) = False Then cboFee.TabStop = False
        If GetRegistryValue("Settings\IV", mskIDate.Name.Substring(3), True) = False Then mskIDate.TabStop = False
        If GetRegistryValue("Settings\IV", txtCode.Name.Substring(3), True) = False Then txtCode.TabStop = False
        If GetRegistryValue("Settings\IV", txtDescription.Name.Substring(3), True) = False Then txtDescription.TabStop = False
        If GetRegistryValue("Settings\IV", cboMtID.Name.Substring(3), True) = False Then cboMtID.TabStop = False
        If GetRegistryValue("Settings\IV", nudMtPercent.Name.Substring(3), True) = False Then nudMtPercent.TabStop = False
        If GetRegistryValue("Settings\IV", cboUnit.Name.Substring(3), True) = False Then cboUnit.TabStop = False
        If GetRegistryValue("Settings\IV", cboFi.Name.Substring(3), True) = False Then cboFi.TabStop = False
        If GetRegistryValue("Settings\IV", txtTedad.Name.Substring(3), True) = False Then txtTedad.TabStop = False : txtOft.TabStop = False
        If GetRegistryValue("Settings\IV", cboSName.Name.Substring(3), True) = False Then cboSName.TabStop = False
        If GetRegistryValue("Settings\IV", cboPtName.Name.Substring(3), True) = False Then cboPtName.TabStop = False
        If GetRegistryValue("Settings\IV", cboProp1.Name.Substring(3), True) = False Then cboProp1.TabStop = False
        If GetRegistryValue("Settings\IV", cboProp2.Name.Substring(3), True) = False Then cboProp2.TabStop = False
        If GetRegistryValue("Settings\IV", cboProp3.Name.Substring(3), True) = False Then cboProp3.TabStop = False
        If GetRegistryValue("Settings\IV", cboProp4.Name.Substring(3), True) = False Then cboProp4.TabStop = False
        If GetRegistryValue("Settings\IV", cboProp5.Name.Substring(3), True) = False Then cboProp5.TabStop = False
        If GetRegistryValue("Settings\IV", cboProp6.Name.Substring(3), True) = False Then cboProp6.TabStop = False
        If GetRegistryValue("Settings\IV", txtGSDescription.Name.Substring(3), True) = False Then txtGSDescription.TabStop = False
        If GetRegistryValue("Settings\IV", txtDiscount.Name.Substring(3), True) = False Then txtDiscount.TabStop = False : cboDType.TabStop = False

        If cboProp3.TabStop = False Then mskExpireDate.TabStop = False
        ' A new invoice starts with no person selected; update mode keeps the name set from the
        ' rows.
        If Me.Tag <> "Update" Then
            cboPName.SelectedIndex = -1
            cboPName.Text = String.Empty
        End If
        ' The type-ahead handlers are attached only when a filter is set, while the goods combo is
        ' cleared in both modes.
        If String.IsNullOrWhiteSpace(cboPName.Tag) = False Then AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        cboGName.SelectedIndex = -1
        cboGName.Text = String.Empty
        If String.IsNullOrWhiteSpace(cboGName.Tag) = False Then AddHandler cboGName.TextUpdate, AddressOf cboGName_TextUpdate

        cboGName.DropDownHeight = 145

        cboPName.DropDownHeight = 145
        ' Dates are compared as strings, which orders them correctly only while both use the same
        ' fixed-width layout. A back-dated invoice keeps its header editable only with right
        ' 50000.
        If mskIDate.SelectedDate < frmMain.lblNow.Text AndAlso RCheck(CurrentUser_Value, 50000, False) = False Then pnlTop.Enabled = False
        ' Every False return happens before Show, so True is the only outcome that leaves the form
        ' displayed.
        Return True
    End Function

End Class
