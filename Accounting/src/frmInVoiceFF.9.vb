' Handles the goods-entry panel of the invoice form and the rows it adds to the dgv grid. A good
' is chosen in cboGName by name, code, special code or barcode in KeyDown. Leave then fills the
' dependent fields from that good's row in ds.Tables("GName"): units, prices, discount, storage,
' property suggestions and the last price paid. Leave relies on KeyDown having set SelectedValue
' first, and on lblTedad.Tag, which KeyDown uses to pass a barcode quantity to Leave. After that,
' the leave handlers of the price, quantity and discount fields recompute txtAmount, and the
' KeyPress handlers move focus through the visible fields of the insert panel.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports ZalleNix.Utility
Imports Accounting.IxneVio
Imports Telerik.WinControls.UI

Partial Public Class frmInVoiceFF
    Inherits Form

#Region "00 Variables"

#End Region

#Region "01 Events"

#Region "04 GName Control Events"
    ''' <summary>
    ''' Inserts one invoice line at RowIndex. The values follow the grid's column order, the same
    ''' grid as frmInVoiceFF2's, and the first cell is the 1-based row number RowIndex + 1.
    ''' </summary>
    Friend Sub dgvRowAdd(RowIndex As Integer, GCode As ULong, SpecialCode As String, GName As String, GID As ULong, GGName As String, Ratio As Single, BaseQuantity As Single, Oft As Single, RUnit As String, WUnit As String, BaseFi As Double, DiscountedFi As Double, Fi As Double, Discount As Double, DiscountText As String, Tax As Double, FeeLevel As String, SName As String, SID As ULong, PtName As String, PtID As ULong, Prop1 As String, Prop2 As String, Prop3 As String, Prop4 As String, Prop5 As String, Prop6 As String, MtPercent As Double, Description As String, Amount As Double, IVHID As ULong, FiMain As Double, Currency As Double, Currency_id As Integer, Optional RState As String = "")
        ' A ratio of zero is stored as 1, the same substitution Leave and cboFi's Leave make when
        ' they read a good's ratio.
        If Ratio = 0 Then Ratio = 1
        ' Oft comes off the size of the quantity and the sign is put back: -10 with Oft 2 gives -8.
        Dim mBQ As Single = (Math.Abs(BaseQuantity) - Oft) * (BaseQuantity / Math.Abs(BaseQuantity))
        ' Quantities are passed to WTedadCalc and WFiCalc as absolute values. The amount cell is
        ' DiscountedFi times the net quantity, rounded to a whole number: DiscountedFi 1500 with
        ' mBQ -8 gives 12000. RState is placed after IVHID and before FiMain, not last as in the
        ' parameter list.
        dgv.Rows.Insert(RowIndex,
                        (RowIndex + 1), GCode, SpecialCode, GName, GID, GGName, Ratio, BaseQuantity, WTedadCalc(Math.Abs(BaseQuantity), Ratio, RUnit, WUnit), Oft, WTedadCalc(Math.Abs(Oft), Ratio, RUnit, WUnit),
                        mBQ, Math.Abs(mBQ), WTedadCalc(Math.Abs(mBQ), Ratio, RUnit, WUnit), RUnit, WUnit, BaseFi, DiscountedFi, Fi, WFiCalc(Math.Abs(BaseQuantity), Ratio, RUnit, WUnit, BaseFi),
                        Discount, DiscountText, WFiCalc(Math.Abs(BaseQuantity), Ratio, RUnit, WUnit, DiscountedFi), Math.Round(DiscountedFi * CDec(Math.Abs(mBQ))), Tax,
                        WFiCalc(Math.Abs(BaseQuantity), Ratio, RUnit, WUnit, Fi), FeeLevel, SName, SID, PtName, PtID,
                        Prop1, Prop2, Prop3, Prop4, Prop5, Prop6, MtPercent, Description, Amount, IVHID, RState, FiMain, Currency, Currency_id)
    End Sub

    Private Sub cboGName_KeyUp(sender As Object, e As KeyEventArgs) Handles cboGName.KeyUp
        ' The typed text is kept so DropDownClosed can put it back when nothing was chosen.
        GNameTxt = cboGName.Text.Trim
    End Sub

    Private Sub cboGName_DropDownClosed(sender As Object, e As EventArgs) Handles cboGName.DropDownClosed
        ' Numeric text stays as typed: Enter resolves it as a code or barcode.
        If IsNumeric(GNameTxt) Then Exit Sub
        ' If the list closes with no item chosen, the selection is cleared, the typed text is put
        ' back and the expiry date is emptied; choosing a good sets the expiry to today instead.
        If cboGName.SelectedItem Is Nothing Then
            cboGName.SelectedIndex = -1
            cboGName.Text = GNameTxt
            mskExpireDate.SelectedDate = ""
        Else
            mskExpireDate.DateTime = Date.Today
        End If
    End Sub

    Private Sub cboGName_Enter(sender As Object, e As EventArgs) Handles cboGName.Enter
        ' When the combo carries a tag, entering it starts from an empty selection and empty text;
        ' otherwise Sel is applied to the current text.
        If Not String.IsNullOrWhiteSpace(cboGName.Tag) Then cboGName.SelectedIndex = -1 : cboGName.Text = String.Empty Else Sel(sender)
    End Sub

    Private Sub cboGName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboGName.PreviewKeyDown
        ' Typing keys open the list so matches show while the user types.
        If IsTypingKey(e.KeyCode) Then sender.DroppedDown = True
    End Sub

    Private Sub cboGName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboGName.KeyDown
        ' Left opens the goods search filled with the text; Enter resolves the text as a code, a
        ' special code, then a barcode.
        If e.KeyCode = Keys.Left Then
            ' btnOK_Click runs before the dialog is shown, so the search for the typed text has
            ' already run when the dialog opens. On any result other than Cancel, the Code of the
            ' first selected row becomes the good.
            Using t As New frmGood(True)
                t.cboGName.Text = cboGName.Text
                t.btnOK_Click(Nothing, Nothing)
                If t.ShowDialog() <> DialogResult.Cancel Then cboGName.SelectedValue = t.dgv.SelectedRows(0).Cells("Code").Value
            End Using
            cboGName.SelectAll()
        End If
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        If Not String.IsNullOrWhiteSpace(cboGName.Text) Then
            ' Clears any barcode quantity left from an earlier entry, so Leave does not reuse it.
            lblTedad.Tag = Nothing
            cboGName.Text = cboGName.Text.Trim
            Dim j As String = cboGName.Text
            ' SelectedValue only matches items of the bound source, so a filtered list is first
            ' rebound to the whole GName table.
            If cboGName.SelectedValue Is Nothing AndAlso IsNumeric(j) Then
                If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                ' IsNumeric also accepts text such as "12.5". That text does not parse as a Long,
                ' so no code match is tried and the special-code search below handles it.
                If Long.TryParse(j, Nothing) Then cboGName.SelectedValue = CLng(j)
            End If
            If cboGName.SelectedValue Is Nothing Then
                ' Quotes are doubled so a special code containing an apostrophe cannot break the
                ' filter expression. If several rows match, the first one wins.
                Dim rows = ds.Tables("GName").Select(String.Format("SpecialCode = '{0}'", j.Replace("'", "''")))
                If rows.Length > 0 Then
                    If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                    cboGName.SelectedValue = rows(0)("Code")
                End If
            End If
            ' Character 13 of strV turns barcodes on. Codes starting 20 or 21 carry the good in
            ' characters 3 to 7 and the quantity in thousandths in 8 to 12; 22 carries a whole
            ' quantity.
            If cboGName.SelectedValue Is Nothing AndAlso strV.PadRight(20, "0").Substring(13, 1) Then
                If j.Length >= 7 AndAlso (j.StartsWith("20") OrElse j.StartsWith("21")) Then
                    ' Example: "2112345012500" keeps "12345" as the code to look up, and reads
                    ' "01250" as 1250 / 1000 = 1.25. The PadRight lets codes of 7 to 11 characters
                    ' still yield a quantity. Codes that do not start with 20, 21 or 22 are looked
                    ' up whole.
                    lblTedad.Tag = Val(j.PadRight(12, "0").Substring(7, 5)) / 1000 : j = j.Substring(2, 5)
                ElseIf j.Length >= 7 AndAlso j.StartsWith("22") Then
                    lblTedad.Tag = Val(j.PadRight(12, "0").Substring(7, 5)) : j = j.Substring(2, 5)
                End If
                Using cmd As New SqlCommand("select GID from BarCode where BarCode=@BarCode", cnnAccounting)
                    cmd.Parameters.AddWithValue("@BarCode", j)
                    ' ExecuteScalar gives Nothing when no barcode row exists and DBNull when its
                    ' GID is null; both leave the good unselected.
                    Dim myGID = cmd.ExecuteScalar
                    If Not IsNothing(myGID) AndAlso Not IsDBNull(myGID) Then
                        Dim rows = ds.Tables("GName").Select(String.Format("ID = {0}", myGID))
                        If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
                        If rows.Length > 0 Then cboGName.SelectedValue = rows(0)("Code")
                    End If
                End Using
            End If
        End If
        ' When every lookup fails, the text is cleared and focus stays on the combo so the user
        ' can try again.
        If cboGName.SelectedValue Is Nothing Then
            MsgBox("هیچ کالایی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboGName.Text = String.Empty
        Else
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub cboGName_Leave(sender As Object, e As EventArgs) Handles cboGName.Leave
        cboGName.Text = cboGName.Text.Trim()
        ' A blank ValueMember means the combo is not bound yet, so there is no row to read.
        If String.IsNullOrWhiteSpace(cboGName.ValueMember) Then Exit Sub

        If IsNothing(cboGName.SelectedValue) Then cboGName.Text = String.Empty : Exit Sub
        txtGCode.Text = cboGName.SelectedValue
        ' Rows.Find needs the GName table's primary key to be the Code column that cboGName uses
        ' as its value; every read below depends on that.
        txtGID.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("ID")
        txtGID.Tag = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("SpecialCode")
        txtGSDescription.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Description")
        txtGGName.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("GGName").ToString

        ' The Unit table is created and bound to cboUnit only once; later calls only clear and
        ' refill it, so the binding is kept.
        If ds.Tables.Contains("Unit") Then
            ds.Tables("Unit").Clear()
        Else
            ds.Tables.Add("Unit")
            ds.Tables("Unit").Columns.Add("Unit", GetType(System.String))
            ds.Tables("Unit").Columns.Add("Ratio", GetType(System.Double))
            cboUnit.DataSource = ds.Tables("Unit")
            cboUnit.DisplayMember = "Unit"
            cboUnit.ValueMember = "Ratio"
        End If

        Dim Ratio As Double = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Ratio")

        If Ratio = 0 Then Ratio = 1
        ' Each unit's value is its ratio to the base unit. With Ratio 12, the rows are (RUnit,
        ' 1/12) and (WUnit, 12). With Ratio 1 or less, only RUnit is offered.
        ds.Tables("Unit").Rows.Add(ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("RUnit"), 1 / Ratio)
        If Ratio > 1 Then ds.Tables("Unit").Rows.Add(ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("WUnit"), Ratio)

        cboFi.SelectedIndex = -1

        ' The margin percent starts from the default kept in nudMtPercent.Tag and is replaced by
        ' the good's own MtPercent only when that is above zero.
        If cboMtID.Enabled AndAlso Not cboMtID.SelectedValue Is Nothing Then
            nudMtPercent.Value = nudMtPercent.Tag
            If ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("MtPercent") > 0 Then nudMtPercent.Value = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("MtPercent")
        End If

        If txtDiscount.Visible AndAlso PersonDiscount = False Then
            txtDiscount.Text = 0D
            txtDiscount.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("DiscountAmount")
            ' cboDType index 1 means a fixed amount and index 0 a percentage; the amount
            ' calculations in the leave handlers use that split.
            If ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Rial") Then cboDType.SelectedIndex = 1 Else cboDType.SelectedIndex = 0
        End If

        ' The Fi table gets the same once-only creation and binding as Unit, here for cboFi.
        If ds.Tables.Contains("Fi") Then
            ds.Tables("Fi").Clear()
        Else
            ds.Tables.Add("Fi")
            ds.Tables("Fi").Columns.Add("ID", GetType(System.Int32))
            ds.Tables("Fi").Columns.Add("Fi", GetType(System.String))
            cboFi.DataSource = ds.Tables("Fi")
            cboFi.DisplayMember = "Fi"
            cboFi.ValueMember = "ID"
        End If

        ' Either one price is offered, or the good's price levels are. One price is used when
        ' chkBnf is unchecked, when pnlTop.Tag is -1, or when it is -22.
        If Not (chkBnf.Checked = True AndAlso pnlTop.Tag <> -1) OrElse pnlTop.Tag = -22 Then
            Dim IsDropDownList As Boolean = False
            If cboFi.DropDownStyle = ComboBoxStyle.DropDownList Then IsDropDownList = True
            ' The style is switched to DropDown for a moment so Text can take a price that is not
            ' yet in the emptied list. Row 0 then adds that price to the list, and the style is
            ' restored.
            If IsDropDownList = True Then cboFi.DropDownStyle = ComboBoxStyle.DropDown
            cboFi.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi")
            ds.Tables("Fi").Rows.Add(0, cboFi.Text)
            If IsDropDownList = True Then cboFi.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            Dim tmp As Object = String.Empty

            tmp = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi1").ToString
            ds.Tables("Fi").Rows.Add(1, tmp)

            ' Fi1 is always offered; Fi2 to Fi5 are added only when RCheck passes for 405. In that
            ' case the price follows cboFee's position: cboFee at index 2 selects Fi3.
            If RCheck(CurrentUser_Value, 405, False) Then
                tmp = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi2").ToString
                ds.Tables("Fi").Rows.Add(2, tmp)

                tmp = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi3").ToString
                ds.Tables("Fi").Rows.Add(3, tmp)

                tmp = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi4").ToString
                ds.Tables("Fi").Rows.Add(4, tmp)

                tmp = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Fi5").ToString
                ds.Tables("Fi").Rows.Add(5, tmp)
            End If

            If cboFi.Items.Count > 0 AndAlso RCheck(CurrentUser_Value, 405, False) Then
                cboFi.SelectedIndex = cboFee.SelectedIndex
            End If
        End If

        ' A barcode quantity from KeyDown becomes the quantity. Otherwise it is 0, or 1 when
        ' pnlBottom.Tag is 1 and pnlTop.Tag is -2.
        If Val(lblTedad.Tag) = 0 Then
            txtTedad.Text = 0
            If pnlBottom.Tag = 1 AndAlso pnlTop.Tag = -2 Then txtTedad.Text = 1
        Else
            txtTedad.Text = lblTedad.Tag
        End If

        txtOft.Text = 0

        ' Storage is offered only for goods with an SID of at least 1. A storage whose InvCodeFrom
        ' to InvCodeTo range holds the invoice code (commas removed) takes precedence over the
        ' good's own SID. Otherwise the combo is disabled and set to 0.
        If Not (IsNothing(ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("SID")) OrElse IsDBNull(ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("SID")) OrElse ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("SID") < 1) Then
            cboSName.Enabled = True
            lblSName.Enabled = True
            Dim SID = Nothing
            Using cmdSN As New SqlCommand
                cmdSN.CommandText = "Select ID from Storage Where @Code Between InvCodeFrom And InvCodeTo"
                cmdSN.Parameters.AddWithValue("@Code", txtCode.Text.Replace(",", ""))
                cmdSN.Connection = cnnAccounting
                SID = cmdSN.ExecuteScalar
            End Using
            If IsNothing(SID) OrElse IsDBNull(SID) Then cboSName.SelectedValue = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("SID") Else cboSName.SelectedValue = SID
        Else
            cboSName.Enabled = False
            lblSName.Enabled = False
            cboSName.SelectedValue = 0
        End If

        cboPtName.SelectedValue = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("PtID")

        ' Property suggestions are the distinct non-empty values already recorded in IVHistory for
        ' this good. They load only as deep as consecutive visible panels go: a hidden pnlProp3
        ' skips Prop3 to Prop6. A failed LoadData ends Leave, so btnQuantity_Click and the
        ' last-price lookup are skipped.
        If pnlProp1.Visible Then
            Dim PropGID As Long = CLng(ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("ID"))
            If LoadData("select Distinct(Prop1) from IVHistory where Prop1<>'' and GID=" & PropGID.ToString() & " order by Prop1", "Prop1", ds, cnnAccounting, True) = False Then Exit Sub
            cboProp1.DataSource = ds
            cboProp1.DisplayMember = "Prop1.Prop1"
            cboProp1.SelectedIndex = -1
            cboProp1.Text = ""

            If pnlProp2.Visible Then
                If LoadData("select Distinct(Prop2) from IVHistory where Prop2<>'' and GID=" & PropGID.ToString() & " order by Prop2", "Prop2", ds, cnnAccounting, True) = False Then Exit Sub
                cboProp2.DataSource = ds
                cboProp2.DisplayMember = "Prop2.Prop2"
                cboProp2.SelectedIndex = -1
                cboProp2.Text = ""

                If pnlProp3.Visible Then
                    If LoadData("select Distinct(Prop3) from IVHistory where Prop3<>'' and GID=" & PropGID.ToString() & " order by Prop3", "Prop3", ds, cnnAccounting, True) = False Then Exit Sub
                    cboProp3.DataSource = ds
                    cboProp3.DisplayMember = "Prop3.Prop3"
                    cboProp3.SelectedIndex = -1
                    cboProp3.Text = ""

                    If pnlProp4.Visible Then
                        If LoadData("select Distinct(Prop4) from IVHistory where Prop4<>'' and GID=" & PropGID.ToString() & " order by Prop4", "Prop4", ds, cnnAccounting, True) = False Then Exit Sub
                        cboProp4.DataSource = ds
                        cboProp4.DisplayMember = "Prop4.Prop4"
                        cboProp4.SelectedIndex = -1
                        cboProp4.Text = ""

                        If pnlProp5.Visible Then
                            If LoadData("select Distinct(Prop5) from IVHistory where Prop5<>'' and GID=" & PropGID.ToString() & " order by Prop5", "Prop5", ds, cnnAccounting, True) = False Then Exit Sub
                            cboProp5.DataSource = ds
                            cboProp5.DisplayMember = "Prop5.Prop5"
                            cboProp5.SelectedIndex = -1
                            cboProp5.Text = ""

                            If pnlProp6.Visible Then
                                If LoadData("select Distinct(Prop6) from IVHistory where Prop6<>'' and GID=" & PropGID.ToString() & " order by Prop6", "Prop6", ds, cnnAccounting, True) = False Then Exit Sub
                                cboProp6.DataSource = ds
                                cboProp6.DisplayMember = "Prop6.Prop6"
                                cboProp6.SelectedIndex = -1
                                cboProp6.Text = ""
                            End If
                        End If
                    End If
                End If
            End If
        End If

        btnQuantity_Click(btnQuantity, EventArgs.Empty)

        Dim cboPNameValue = Nothing
        ' The party's InFactP ID, when one is chosen, narrows the last-price search to that party.
        If cboPName.SelectedValue IsNot Nothing Then cboPNameValue = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("ID")

        Dim LastFee = Nothing
        Using cmd As New SqlCommand
            ' The last price is the Fi of the newest history line for this good, ordered by
            ' voucher date, then invoice ID, then line ID. pnlTop.Tag -2 or -11 limits it to
            ' invoices with DID -2, and -1 or -22 limits it to DID -1. The filters have to be
            ' appended before the ORDER BY.
            cmd.CommandText = "SELECT TOP (1) IVHistory.Fi FROM InVoice INNER JOIN IVHistory ON InVoice.ID = IVHistory.IVID INNER JOIN Sanad ON InVoice.SanadID = Sanad.ID WHERE (IVHistory.GID = @GID)"
            cmd.Parameters.AddWithValue("@GID", txtGID.Text)
            If cboPNameValue IsNot Nothing Then
                cmd.CommandText &= " AND (InVoice.PID = @PID)"
                cmd.Parameters.AddWithValue("@PID", cboPNameValue)
            End If
            If pnlTop.Tag = -2 OrElse pnlTop.Tag = -11 Then
                cmd.CommandText &= " AND (InVoice.DID = -2)"
            ElseIf pnlTop.Tag = -1 OrElse pnlTop.Tag = -22 Then
                cmd.CommandText &= " AND (InVoice.DID = -1)"
            End If
            cmd.CommandText &= " ORDER BY Sanad.IDate DESC, InVoice.ID DESC, IVHistory.ID DESC"
            cmd.Connection = cnnAccounting
            LastFee = cmd.ExecuteScalar
        End Using

        ' If no earlier line exists, 0 is shown. The format groups thousands and keeps up to four
        ' decimals: 1234567.5 shows as 1,234,567.5.
        If IsNothing(LastFee) OrElse IsDBNull(LastFee) Then LastFee = 0
        txtLastFee.Text = Format(LastFee, "###,0.####")
    End Sub

    Private Sub cboFi_GotFocus(sender As Object, e As EventArgs) Handles cboFi.Enter
        ' Sel is applied only when the price box is editable.
        If sender.DropDownStyle <> ComboBoxStyle.DropDownList Then Sel(sender)
    End Sub

    Private Sub cboUnit_GotFocus(sender As Object, e As EventArgs) Handles cboUnit.GotFocus
        ' The unit ratio selected when focus arrives is kept in cboUnit.Tag.
        cboUnit.Tag = cboUnit.SelectedValue
    End Sub

    Private Sub cboFi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboFi.KeyPress, cboUnit.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

#End Region

    Private Sub cboFi_LostFocus(sender As Object, e As EventArgs) Handles cboFi.Leave
        If Not cboGName.SelectedValue Is Nothing Then
            ' When the registry's Update setting is on, a typed price that matches no list entry
            ' opens btnGUpdate instead, and the amount is not recomputed.
            If CBool(GetRegistryValue("Settings", "Update", False)) Then
                sender.Text = sender.Text.Trim
                If sender.SelectedValue Is Nothing Then btnGUpdate.PerformClick() : Exit Sub
            End If

            Dim Ratio As Double = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Ratio")
            If Ratio = 0 Then Ratio = 1

            Dim Fi As Double = Val(cboFi.Text.Replace(",", ""))
            ' The discount applies only when chkDiscount is checked and strV's character 15 is on.
            ' For example, price 10000 with a 10 percent discount gives 9000, and with a fixed 500
            ' gives 9500.
            If chkDiscount.Checked AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
                If cboDType.SelectedIndex = 1 Then
                    Fi = Fi - Val(txtDiscount.Text.Replace(",", ""))
                Else
                    Fi = Fi - Fi * (Val(txtDiscount.Text.Replace(",", "")) / 100)
                End If
            End If
            txtAmount.Text = CalcAmount(Fi)
        End If
    End Sub

    Private Sub cboFi_TextChanged(sender As Object, e As EventArgs) Handles cboFi.TextChanged
        ' Formatting is skipped in DropDownList style, where the text must stay equal to a list
        ' item.
        If cboFi.DropDownStyle <> ComboBoxStyle.DropDownList Then FormatCur(sender, False, True)
    End Sub

    Private Sub txtWFi_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtWFi_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtWFi_TextChanged(sender As Object, e As EventArgs)
        FormatCur(sender, False, True)
    End Sub

    Private Sub txtTedad_GotFocus(sender As Object, e As EventArgs) Handles txtTedad.GotFocus, txtOft.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtTedad_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTedad.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' With fewer than two units, the unit combo is skipped. Otherwise it becomes a tab
            ' stop when the Settings\IV value named after the combo, without its first three
            ' characters, is true (true when missing); if that value is false, TabStop is left as
            ' it was.
            If cboUnit.Items.Count < 2 Then cboUnit.TabStop = False Else If CBool(GetRegistryValue("Settings\IV", cboUnit.Name.Substring(3), True)) Then cboUnit.TabStop = True
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub txtTedad_Leave(sender As Object, e As EventArgs) Handles txtTedad.Leave, txtOft.Leave,
                                                                          cboDType.Leave, txtDiscount.Leave,
                                                                          txtWTax.Leave, txtWDiscount.Leave
        ' The same amount calculation as cboFi's Leave, run when quantity, waste, discount or tax
        ' fields are left, without the Update check.
        If Not cboGName.SelectedValue Is Nothing Then
            Dim Fi As Double = Val(cboFi.Text.Replace(",", ""))
            If chkDiscount.Checked AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
                If cboDType.SelectedIndex = 1 Then
                    Fi = Fi - Val(txtDiscount.Text.Replace(",", ""))
                Else
                    Fi = Fi - Fi * (Val(txtDiscount.Text.Replace(",", "")) / 100)
                End If
            End If
            txtAmount.Text = CalcAmount(Fi)
        End If
    End Sub

    Private Sub txtTedad_TextChanged(sender As Object, e As EventArgs) Handles txtTedad.TextChanged, txtOft.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub txtWTedad_GotFocus(sender As Object, e As EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtWTedad_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Enter moves to the storage combo when it is enabled, otherwise to the part combo.
        If Asc(e.KeyChar) = 13 And cboSName.Enabled = True Then cboSName.Focus() : Exit Sub
        If Asc(e.KeyChar) = 13 Then cboPtName.Focus()
    End Sub

    Private Sub txtWTedad_TextChanged(sender As Object, e As EventArgs)
        FormatCur(sender, False, True)
    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub NextControl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboSName.KeyPress, cboPtName.KeyPress
        If Asc(e.KeyChar) <> 13 Then Exit Sub

        Dim thispanel As Control = sender.Parent
        Dim t As Integer = 0
        ' The loop looks for any later visible, non-button tab stop in the same panel. If none is
        ' found, the For leaves t equal to the control count, so focus jumps to the description or
        ' to OK.
        For t = 0 To thispanel.Controls.Count - 1
            Dim ctl As Control = thispanel.Controls(t)
            If ctl.Visible AndAlso Not TypeOf ctl Is Button AndAlso ctl IsNot sender AndAlso ctl.TabStop AndAlso ctl.TabIndex > sender.TabIndex Then
                Exit For
            End If
        Next
        If t = thispanel.Controls.Count Then
            If txtGSDescription.TabStop Then txtGSDescription.Focus() Else btnOK.Focus()
        Else
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub cboPtName_KeyPress(sender As Object, e As KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtGSDescription_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGSDescription.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboProp1_GotFocus(sender As Object, e As EventArgs) Handles cboProp1.GotFocus, cboProp2.GotFocus, cboProp3.GotFocus, cboProp4.GotFocus, cboProp5.GotFocus, cboProp6.GotFocus
        Sel(sender)
    End Sub

    Private Sub cboProp1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboProp1.KeyPress, cboProp2.KeyPress, cboProp3.KeyPress, cboProp4.KeyPress, cboProp5.KeyPress, cboProp6.KeyPress, mskExpireDate.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' The digit at position 7 of the parent's name gives the current panel: pnlProp3 gives
            ' 3, so pnlProp4, then 5 and onwards are tried. Missing panels return Nothing and are
            ' skipped. If no later property takes focus, it goes to the description or OK.
            For ii As Integer = CInt(Val(sender.Parent.Name.Substring(7, 1))) To pnlInsert.Controls.Count
                If pnlInsert.Controls("pnlProp" & ii + 1) IsNot Nothing AndAlso pnlInsert.Controls("pnlProp" & ii + 1).Controls(0).TabStop = True Then
                    pnlInsert.Controls("pnlProp" & ii + 1).Controls(0).Focus()
                    Exit Sub
                End If
            Next
            If txtGSDescription.TabStop Then txtGSDescription.Focus() Else btnOK.Focus()
        End If
    End Sub

#End Region

#Region "02 Buttons"

#Region "01 Navigation"

#End Region

#Region "03 Insert Section"

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel resets the panel to insert mode, clears the entry fields and returns focus to the
        ' good combo.
        pnlInsert.Tag = "Insert"
        txtTedad.Clear()
        txtOft.Clear()
        cboFi.SelectedIndex = -1
        cboFi.Text = ""
        txtAmount.Clear()
        cboGName.Enabled = True
        cboGName.Focus()
    End Sub

    Private Sub btnPInsert_Click(sender As Object, e As EventArgs) Handles btnPInsert.Click
        ' After the party insert form runs, the party list is refilled using the combo's Tag, so a
        ' new party can be chosen at once.
        frmMain.rmnuPInsert.PerformClick() : FillcboPName(cboPName.Tag) : cboPName.Focus()
    End Sub

    Private Sub dgv_Sorted(sender As Object, e As EventArgs) Handles dgv.Sorted
        ' Radif is applied to the grid after every sort.
        Radif(dgv, True)
    End Sub

#End Region

#Region "04 GName Control Events"

    Private Sub btnGInsert_Click(sender As Object, e As EventArgs) Handles btnGInsert.Click
        ' After the goods insert form runs, the goods list is refilled using the combo's Tag, so a
        ' new good can be chosen at once.
        frmMain.rmnuGInsert.PerformClick() : FillcboGName(cboGName.Tag) : cboGName.Focus()
    End Sub

#End Region

#End Region

#Region "03 Functions"

#End Region

End Class
