Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    Private Sub chkGUpdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        ' Only one in-history window exists, keyed "-1". If it is already open it is brought
        ' forward, even when no goods are selected.
        If frmMain.clcIVHistory.Contains("-1") Then
            frmMain.clcIVHistory("-1").BringToFront()
            Exit Sub
        End If
        If cboGName.SelectedValue Is Nothing Then
            MsgBox("هیچ کالایی انتخاب نشده است", MsgBoxStyle.Critical + _
                          MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboGName.Focus()
            Exit Sub
        End If
        If Not RCheck(CurrentUser_Value, 200001, True) Then Exit Sub
        Dim frm As New frmIVHistory
        frmMain.clcIVHistory.Add(frm, "-1")
        frm.Tag = -1
        frm.MeIni("1380/01/01", PersianDate.NowDate, True, True, CULng(cboGName.SelectedValue), 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, 0, 0)
        frm.btnOK.PerformClick()
    End Sub

    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        ' Only one out-history window exists, keyed "-2".
        If frmMain.clcIVHistory.Contains("-2") Then
            frmMain.clcIVHistory("-2").BringToFront()
            Exit Sub
        End If
        If cboPName.SelectedValue Is Nothing Then
            MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + _
                          MsgBoxStyle.MsgBoxRight, "خطا")
            cboPName.Focus()
            Exit Sub
        End If
        Dim frm As New frmIVHistory
        frmMain.clcIVHistory.Add(frm, "-2")
        frm.Tag = -2
        frm.MeIni("1380/01/01", PersianDate.NowDate, True, True, CULng(cboGName.SelectedValue), 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, cboPName.Text.Trim, 0, 0, 0)
        frm.btnOK.PerformClick()
    End Sub

    Private Sub btnGUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGUpdate.Click
        If cboGName.SelectedValue Is Nothing Then
            MsgBox("هیچ کالایی انتخاب نشده است", MsgBoxStyle.Critical + _
                          MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboGName.Focus()
            Exit Sub
        End If
        ' The selection is kept on the button because FillcboGName rebuilds the list and drops it.
        sender.Tag = cboGName.SelectedValue
        ' Rows.Find needs a primary key on the GName table matching the combo's value.
        txtGID.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("ID")
        frmGoodInsert.MeIni(Me, CLng(txtGID.Text))
        If Not FillcboGName(cboGName.Tag) Then Exit Sub
        cboGName.SelectedValue = sender.Tag
        cboGName.Focus()
    End Sub

    Private Sub cboFee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        cboFee.KeyPress
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        Dim i As Integer
        For i = 0 To Me.pnlTop.Controls.Count - 1
            ' Looks for any later tab stop in the top panel other than the insert button. If the
            ' loop runs to the end there is none, and focus wraps to the goods combo.
            If pnlTop.Controls(i) IsNot btnPInsert AndAlso _
                pnlTop.Controls(i) IsNot sender AndAlso _
                pnlTop.Controls(i).TabStop AndAlso _
                pnlTop.Controls(i).TabIndex > sender.TabIndex Then Exit For
        Next
        If i = pnlTop.Controls.Count Then
            cboGName.Focus()
        Else
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub btnQuantity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuantity.Click
        If cboGName.SelectedValue Is Nothing Then Exit Sub
        If Not cboSName.Enabled Then Exit Sub
        If Not CheckDate(mskIDate) Then Exit Sub
        ' In SQL Server a non-zero third argument to ROUND truncates rather than rounds, so a
        ' total of 12.7 shows as 12.
        cmdText = "select Round(sum(Tedad),0,1) from vewIVHistory where " & _
                  "SID=@SID and Main=1 and GID=@GID and IDate<=@IDate"
        Dim prms As New List(Of SqlParameter)
        prms.Add(New SqlParameter("@SID", cboSName.SelectedValue.ToString))
        prms.Add(New SqlParameter("@GID", txtGID.Text))
        prms.Add(New SqlParameter("@IDate", mskIDate.SelectedDate.ToString))
        For J As Integer = 1 To 6
            ' Only properties whose combo Tag is set narrow the stock total. Property 3 is read
            ' from the expiry date picker instead of a combo.
            If Me.pnlInsert.Controls("pnlProp" & J).Controls("cboProp" & J).Tag Then
                If J = 3 Then
                    cmdText &= " and Prop3=@Prop3"
                    prms.Add(New SqlParameter("@Prop3", mskExpireDate.SelectedDate.ToString))
                Else
                    cmdText &= " and Prop" & J & "=@Prop" & J
                    prms.Add(New SqlParameter("@Prop" & J, _
                    Me.pnlInsert.Controls("pnlProp" & J).Controls("cboProp" & J).Text.Trim))
                End If
            End If
        Next
        Dim SumTedad As Object = Nothing
        Using cmd As New SqlCommand
            cmd.CommandText = cmdText
            cmd.Parameters.AddRange(prms.ToArray())
            cmd.Connection = cnnAccounting
            SumTedad = cmd.ExecuteScalar
        End Using
        ' SUM over no matching rows returns DBNull, so an item with no movement shows 0.
        If IsDBNull(SumTedad) OrElse _
           IsNothing(SumTedad) Then SumTedad = 0
        Dim vRatio As Double = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Ratio")
        ' A ratio of 0 is treated as 1 so the item is shown in one unit only and never divided by
        ' zero.
        If vRatio = 0 Then vRatio = 1
        Dim vRUnit As Object = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("RUnit")
        Dim vWUnit As Object = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("WUnit")
        Me.txtSumTedad.Text = Format(SumTedad, "###,0.####") + " " + vRUnit
        If vRatio = 1 Then Exit Sub
        txtSumTedad.Text &= " [" & WTedadCalc(CType(SumTedad, Single), vRatio, vRUnit, vWUnit) & "]"
    End Sub

    Private Sub txtInvNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvNo.Enter
        Sel(sender)
    End Sub

    Private Sub txtInvNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtInvNo.KeyPress
        ' With fewer than two units there is nothing to choose, so Enter goes straight to the
        ' price.
        If Asc(e.KeyChar) = Keys.Enter AndAlso cboUnit.Items.Count < 2 Then
            cboFi.Focus()
        Else
            FocusNextControl(sender.Parent, sender, e)
        End If

        ' Runs after the focus move and keeps only digits in the invoice number.
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtInvNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvNo.Leave
        ' Val returns 0 for non-numeric text, so blank or invalid invoice numbers skip the lookup.
        If Val(txtInvNo.Text.Trim) < 1 Then Exit Sub
        Dim Fi As Object = Nothing
        Using cmd As New SqlCommand
            cmd.CommandText = "select Fi from InVoice inner join IVHistory on " & _
                              "IVHistory.IVID=InVoice.ID where IVHistory.GID=@GID" & _
                              " and InVoice.Code=@Code"
            cmd.Parameters.AddWithValue("@GID", txtGID.Text)
            cmd.Parameters.AddWithValue("@Code", txtInvNo.Text)
            ' The panel Tag limits the earlier-price lookup to DID -2 or -1. With any other Tag
            ' every matching line is searched.
            If pnlTop.Tag = -11 Then
                cmd.CommandText &= " and DID=-2"
            ElseIf pnlTop.Tag = -22 Then
                cmd.CommandText &= " and DID=-1"
            End If
            cmd.Connection = cnnAccounting
            ' Without ORDER BY, if the goods appear on that invoice more than once, the price
            ' comes from whichever row the server returns first.
            Fi = cmd.ExecuteScalar()
        End Using
        ' When no earlier line matches, the price box is overwritten with 0.
        If IsNothing(Fi) OrElse IsDBNull(Fi) Then Fi = 0
        cboFi.Text = Format(Fi, "###,0.####")
    End Sub

    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cboUnit.SelectedIndexChanged
        ' Skipped while the combo has no ValueMember, because SelectedValue is not yet a number
        ' then.
        If String.IsNullOrWhiteSpace(cboUnit.ValueMember) Then Exit Sub
        ' The Tag keeps the last applied unit value, so re-selecting the same unit does not scale
        ' the price twice. For example, a price of 1,000 becomes 12,000 when a unit with value 12
        ' is chosen.
        If cboUnit.Tag <> cboUnit.SelectedValue Then
            cboFi.Text = Val(cboFi.Text.Replace(",", "")) * cboUnit.SelectedValue
        End If
        cboUnit.Tag = cboUnit.SelectedValue
    End Sub

    ''' <summary>
    ''' A form-level KeyDown only sees keys pressed in child controls when KeyPreview is on.
    ''' </summary>
    Private Sub frmInVoiceFF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Insert Then btnPInsert.PerformClick()
        If e.KeyCode = Keys.F1 Then btnGInsert.PerformClick()
        If e.KeyCode = Keys.F2 Then
            If cboPName.SelectedValue Is Nothing Then
                MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                cboPName.Focus()
            Else
                ' The selected person is saved before the list is refilled, because refilling
                ' clears the selection.
                Dim vName As Object = cboPName.SelectedValue
                Dim vID As Object = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("ID")
                frmPInsert.MeIni(Me, Enums.TriAction.Update, vID)
                If Not FillcboPName(Nothing) Then Exit Sub
                cboPName.SelectedValue = vName
                cboPName.Focus()
            End If
        End If
        If e.KeyCode = Keys.F3 Then btnIn.PerformClick()
        If e.KeyCode = Keys.F4 Then btnOut.PerformClick()

        ' The flag string is padded with "0" to 20 characters so position 17 always exists. A
        ' short string therefore reads as "0", which converts to False.
        If strV.PadRight(20, "0").Substring(17, 1) AndAlso _
           e.KeyCode = Keys.F5 Then
            If cboPName.SelectedValue Is Nothing Then
                MsgBox("لطفا شخص را انتخاب نمایید", MsgBoxStyle.Information, "حسابداری فارس")
                cboPName.Focus()
                Exit Sub
            Else
                Dim frms As frmOpticalProps = frmOpticalProps.Create(cboPName.Text, cboPName.SelectedValue)
                frms.Show()
                frms.BringToFront()
                frms.btnOK.Focus()
            End If
        End If

        If frmMain.rmnuPDetails.Enabled AndAlso _
                e.KeyCode = Keys.F6 Then
            If cboPName.SelectedValue Is Nothing Then
                MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + _
                              MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                cboPName.Focus()
                Exit Sub
            End If
            Dim frm As New frmPDetails
            frm.MeIni(cboPName.SelectedValue)
        End If
        If e.KeyCode = Keys.F7 Then btnGUpdate.PerformClick()
        ' The handler is called directly, and a direct call ignores the button's Enabled state, so
        ' it is checked here.
        If e.KeyCode = Keys.F8 AndAlso btnCash.Enabled Then btnPayment_Click(btnCash, EventArgs.Empty)
        If e.KeyCode = Keys.F9 AndAlso btnCredit.Enabled Then btnPayment_Click(btnCredit, EventArgs.Empty)
        If e.KeyCode = Keys.F11 AndAlso btnBHIn.Enabled Then btnPayment_Click(btnBHIn, EventArgs.Empty)
        If e.KeyCode = Keys.F12 Then btnPayment_Click(btnPayment, EventArgs.Empty)
    End Sub

    Private Sub txtDiscount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtDiscount.GotFocus, txtWDiscount.GotFocus, txtWTax.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtDiscount.KeyPress, txtWDiscount.KeyPress, txtWTax.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtDiscount.TextChanged, txtWTax.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub cboDType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        cboDType.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Function CalcAmount(ByVal Fi As Double) As Double
        ' The discount quantity is subtracted from the quantity before pricing.
        Dim vTedad As Object = Val(txtTedad.Text.Replace(",", ""))
        Dim vOft As Object = Val(txtOft.Text.Replace(",", ""))
        If cboUnit.SelectedIndex = 1 Then
            vTedad *= cboUnit.SelectedValue
            vOft *= cboUnit.SelectedValue
            ' Scaling quantity and return up by the unit value and the price down by it cancels
            ' out. For example, 5 units with 1 returned at 1,200 each with unit value 12 gives (60
            ' - 12) * 100 = 4,800, the same as (5 - 1) * 1,200. Math.Round with no digits rounds
            ' half to even.
            Fi /= cboUnit.SelectedValue
        End If
        Return Round((vTedad - vOft) * Fi)
    End Function

    Private Sub mnuUpdateRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUpdateRow.Click
        ' Edits are only allowed in the current year and while the top panel is enabled.
        If Not CYear OrElse Not pnlTop.Enabled Then Exit Sub
        If dgv.SelectedRows.Count < 1 OrElse Not dgv.SelectedRows(0).Visible Then Exit Sub
        If Not CheckDate(mskIDate) Then Exit Sub

        '_____________Preparation before Changing
        'IVHID
        txtIVHID.Text = dgv.SelectedRows(0).Cells("IVHID").Value
        'SID
        txtOldSID.Text = dgv.SelectedRows(0).Cells("SID").Value
        'Property 1
        txtOldProp1.Text = dgv.SelectedRows(0).Cells("Prop1").Value.ToString
        'Property 2
        txtOldProp2.Text = dgv.SelectedRows(0).Cells("Prop2").Value.ToString
        'Property 3
        txtOldProp3.Text = dgv.SelectedRows(0).Cells("Prop3").Value.ToString
        'Property 4
        txtOldProp4.Text = dgv.SelectedRows(0).Cells("Prop4").Value.ToString
        'Property 5
        txtOldProp5.Text = dgv.SelectedRows(0).Cells("Prop5").Value.ToString
        'Property 6
        txtOldProp6.Text = dgv.SelectedRows(0).Cells("Prop6").Value.ToString

        '/_____________Preparation
        'GName
        Dim CurrencyID As Integer
        Try
            ' The data source is rebound only when it differs, so the goods list is not reloaded
            ' on every edit.
            If cboGName.DataSource IsNot ds.Tables("GName") Then
                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
            End If
            ' The selection and text are cleared first, so the goods value is applied to an empty
            ' combo.
            cboGName.SelectedIndex = -1
            cboGName.Text = String.Empty
            cboGName.SelectedValue = dgv.SelectedRows(0).Cells("Code").Value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Called directly so the goods' unit list is rebuilt before the unit is reset. The price
        ' is written after the unit is chosen, so the unit-change handler cannot multiply the
        ' stored price.
        cboGName_Leave(cboGName, EventArgs.Empty)
        'Unit
        If Me.cboUnit.Items.Count > 0 Then cboUnit.SelectedIndex = 0
        'Fee
        cboFi.Text = dgv.SelectedRows(0).Cells("FiMain").Value
        'Currency ID
        CurrencyID = dgv.SelectedRows(0).Cells("Currency_id").Value

        ' A currency id of -1 or lower means the line has no currency.
        If CurrencyID > -1 Then
            Chkcurrency.Checked = True
            Dim Amount_Currency As Double = 0
            CmbCurrency.SelectedValue = CurrencyID
        Else
            Chkcurrency.Checked = False
            CmbCurrency.Enabled = False
        End If
        'Tedad
        txtTedad.Text = dgv.SelectedRows(0).Cells("BaseQuantity").Value
        'Qty
        txtOft.Text = dgv.SelectedRows(0).Cells("Oft").Value
        'SName
        cboSName.Text = dgv.SelectedRows(0).Cells("SName").Value.ToString
        'PtName
        cboPtName.SelectedValue = dgv.SelectedRows(0).Cells("PtID").Value
        'Amount
        txtAmount.Text = dgv.SelectedRows(0).Cells("Amount").Value
        'GDescription
        txtGSDescription.Text = dgv.SelectedRows(0).Cells("Description").Value.ToString
        'GID
        txtGID.Text = dgv.SelectedRows(0).Cells("GID").Value.ToString
        'Property 1
        cboProp1.Text = dgv.SelectedRows(0).Cells("Prop1").Value.ToString
        'Property 2
        cboProp2.Text = dgv.SelectedRows(0).Cells("Prop2").Value.ToString
        'Property 3
        mskExpireDate.SelectedDate = dgv.SelectedRows(0).Cells("Prop3").Value.ToString
        'Property 4
        cboProp4.Text = dgv.SelectedRows(0).Cells("Prop4").Value.ToString
        'Property 5
        cboProp5.Text = dgv.SelectedRows(0).Cells("Prop5").Value.ToString
        'Property 6
        cboProp6.Text = dgv.SelectedRows(0).Cells("Prop6").Value.ToString
        'Mt Percent
        nudMtPercent.Value = Val(dgv.SelectedRows(0).Cells("MtPercent").Value)
        'WDiscount,WDIDf
        'Discount
        txtDiscount.Text = dgv.SelectedRows(0).Cells("WDiscount").Value.ToString.Replace("%", "").Replace("ريال", "")
        'DIDf
        If dgv.SelectedRows(0).Cells("WDiscount").Value.ToString.Contains("%") Then
            cboDType.SelectedIndex = 0
        Else
            cboDType.SelectedIndex = 1
        End If

        ' This marks the insert panel as editing an existing line rather than adding one.
        pnlInsert.Tag = "Update"

        ' The goods combo is locked so the edited line keeps its goods.
        cboGName.Enabled = False
        cboFi.Focus()
    End Sub

End Class
