' Shortcut keys, lookup buttons and the invoice save path for the invoice entry form.
' btnPayment_Click checks the grid and header, then writes a document through stpD. It then writes
' one or two invoices through stpInVoice, with one stpIVHistory line per visible grid row, each
' linked by stpSHistory. It can add a cash, credit or card settlement row and ends with SMS and
' PrintingIt. pnlTop.Tag holds the invoice kind (-1, -2, -11, -22), which sets signs, price
' lookups and the second warehouse leg. mnuUpdateRow_Click copies a grid row back into the entry
' controls, keeps the old key values in the txtOld* boxes and sets pnlInsert.Tag to "Update".
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    Private Sub chkGUpdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Hands the key press to FocusNextControl with the checkbox's own parent, so focus moves
        ' within that container.
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        ' The history window is kept in frmMain.clcIVHistory under the key "-1", so a second click
        ' brings the open one forward instead of creating another.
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
        ' RCheck for the current user gates the action; on False nothing is created or registered.
        If Not RCheck(CurrentUser_Value, 200001, True) Then Exit Sub
        Dim frm As New frmIVHistory
        ' The form is registered and tagged with the same key checked above, which is how later
        ' clicks find it.
        frmMain.clcIVHistory.Add(frm, "-1")
        frm.Tag = -1
        ' Runs from the literal start date 1380/01/01 to today for the selected good; PerformClick
        ' on btnOK runs the query at once.
        frm.MeIni("1380/01/01", PersianDate.NowDate, True, True, CULng(cboGName.SelectedValue), 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, 0, 0)
        frm.btnOK.PerformClick()
    End Sub

    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        ' Same single-window rule as btnIn, under the key "-2".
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
        If Not RCheck(CurrentUser_Value, 200002, True) Then Exit Sub
        Dim frm As New frmIVHistory
        frmMain.clcIVHistory.Add(frm, "-2")
        frm.Tag = -2
        ' Filters by the trimmed person name; the good still comes from cboGName, and with no good
        ' selected CULng(Nothing) passes 0.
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
        ' The selected value is parked in the button's Tag because FillcboGName reloads the list;
        ' it is put back afterwards.
        sender.Tag = cboGName.SelectedValue
        ' The GName table row found by the combo's value supplies the good's ID, which goes to
        ' txtGID and on to frmGoodInsert.
        txtGID.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("ID")
        frmGoodInsert.MeIni(Me, CLng(txtGID.Text))
        ' If the reload fails, the handler stops without restoring the selection or focus.
        If Not FillcboGName(cboGName.Tag) Then Exit Sub
        cboGName.SelectedValue = sender.Tag
        cboGName.Focus()
    End Sub

    ''' <summary>
    ''' Saves the invoice and settles it: F8 cash into the cash box, F9 credit with a due date, F11
    ''' the card terminal, F12 the document editor. A pro-forma, a store receipt or a transfer is
    ''' only saved. The terminal is asked first; ResponseReady comes back here once it has answered
    ''' paid. Settlement rows are positive for -2 and -22 and negative for -1 and -11.
    ''' </summary>
    Private Sub btnPayment_Click(sender As Object, e As EventArgs) Handles btnPayment.Click, btnCash.Click, btnCredit.Click, btnBHIn.Click
        ' Nothing is saved when CYear is False or the header panel is disabled.
        If Not CYear OrElse Not pnlTop.Enabled Then Exit Sub
        ' Rows hidden in the grid are neither counted nor saved; with no visible row the save
        ' stops.
        If dgv.Rows.GetRowCount(DataGridViewElementStates.Visible) < 1 Then
            MsgBox("هیچ کالایی در فاکتور وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboGName.Focus()
            Exit Sub
        End If
        If Not CheckDate(mskIDate) Then Exit Sub
        ' Every settlement step below (due date, terminal request, cash, credit or card row,
        ' document editor) runs only when Settle is True.
        Dim Settle As Boolean = chkBnf.Checked AndAlso pnlBottom.Tag = 1
        Dim PID As Long = 0
        ' PID is the InFactP row's ID for the chosen person; 0 means the name was typed and is not
        ' in the list.
        If cboPName.SelectedValue IsNot Nothing Then PID = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("ID")
        ' A credit row is keyed on the person, so a credit settlement needs a listed person.
        If Settle AndAlso sender Is btnCredit AndAlso PID = 0 Then
            MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboPName.Focus()
            Exit Sub
        End If
        ' A cash box is needed when settling by cash and also for an unsettled -2, because that
        ' transfer's -1 leg uses cboCName as its warehouse.
        If sender Is btnCash AndAlso (Settle OrElse Not chkBnf.Checked AndAlso pnlTop.Tag = -2) AndAlso cboCName.SelectedValue Is Nothing Then
            MsgBox(lblCName.Text.Replace(":", "") & " انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboCName.Focus()
            Exit Sub
        End If
        ' Commas are stripped before Val, e.g. sum "1,250,000" less discount "50,000" gives
        ' 1200000.
        Dim PayAmount As Double = Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", ""))
        Dim PaySign As Integer = -1
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -22 Then PaySign = 1
        Dim RDate As String = mskIDate.SelectedDate
        ' RDate starts as the invoice date and is later passed to stpCredit; anything but OK from
        ' the date dialog cancels before anything is written.
        If Settle AndAlso sender Is btnCredit AndAlso frmRDate.MeIni(RDate, 0, pnlTop.Tag) <> DialogResult.OK Then Exit Sub
        ' First pass of a card payment: with no terminal reply yet, the amount is requested and
        ' the method leaves. On the return pass PosSerialNo is set, so this block is skipped.
        If Settle AndAlso sender Is btnBHIn AndAlso PosSerialNo Is Nothing Then
            ' The amount goes into the first bank that has a card terminal.
            Using cmd As New SqlCommand("select top 1 ID from Bank where PosIP<>'' order by ID", cnnAccounting)
                ' A query with no row returns Nothing, which the concatenation turns into an empty
                ' string for the check below; Bid stays set for the return pass.
                Bid = cmd.ExecuteScalar & ""
            End Using
            If Bid = "" Then
                MsgBox("هیچ بانکی با کارتخوان تعریف نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                Exit Sub
            End If
            ' The terminal is asked for the amount before the sign is applied further down,
            ' rounded to a whole number by CLng.
            pcposP.RequestPayment(CLng(PayAmount))
            Exit Sub
        End If
        ' The terminal's serial goes into txtSerialNo for the card row, and PosSerialNo is cleared
        ' so the next card payment asks the terminal again.
        txtSerialNo.Text = PosSerialNo : PosSerialNo = Nothing
        ' A person from the list is kept by ID, a typed name as the invoice's own PName.
        lblPName.Tag = String.Empty : If PID = 0 Then lblPName.Tag = cboPName.Text.Trim
        ' txtSanadID carries the document ID between attempts; an empty box gives 0.
        Dim SanadID As Long = Val(txtSanadID.Text)
        If Me.Tag = "Update" Then
            ' The lines pass the limits stpIVHistory will check before the old ones go, so a refused
            ' save leaves the invoice as it was.
            For Each r As DataGridViewRow In dgv.Rows
                If r.Visible AndAlso Not IVHistoryLimits(r.Cells("SID").Value, r.Cells("PtID").Value) Then Exit Sub
            Next
            ' The document header is updated first; a result below 1 stops before any old row is
            ' removed.
            If stpD(Enums.TriAction.Update, mskIDate.SelectedDate, PID, cboPName.Text.Trim, txtDescription.Text.Trim, 0, -1, SanadID, False) < 1 Then Exit Sub
            ' The document's invoices and lines are written again from the grid.
            For Each q In {"delete from SHistory where IVHID in (select ID from IVHistory where IVID in (select ID from InVoice where SanadID=@SanadID))",
                           "delete from IVHistory where IVID in (select ID from InVoice where SanadID=@SanadID)", "delete from InVoice where SanadID=@SanadID"}
                Using cmd As New SqlCommand(q, cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", SanadID)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Else
            ' A document left by a save that stopped half way is removed first.
            If SanadID > 0 Then stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, SanadID, False)
            ' The new ID is stored in txtSanadID at once, so a later failure leaves an ID for the
            ' next attempt to remove.
            SanadID = stpD(Enums.TriAction.Insert, mskIDate.SelectedDate, PID, cboPName.Text.Trim, txtDescription.Text.Trim, pnlTop.Tag)
            txtSanadID.Text = SanadID
            If SanadID < 1 Then Exit Sub
        End If
        Dim DriverID As Long = 0
        ' A listed driver is stored by ID; otherwise the typed driver text is passed instead.
        If cboDriver.SelectedValue IsNot Nothing Then DriverID = ds.Tables("InFactDrv").Rows.Find(cboDriver.SelectedValue)("ID")
        ' A transfer (-2 without chkBnf) also brings the lines into the warehouse in cboCName
        ' through a -1 invoice of the same document.
        For Each DID As Integer In If(Not chkBnf.Checked AndAlso pnlTop.Tag = -2, {-2, -1}, {CInt(pnlTop.Tag)})
            ' For a transfer, the -2 pass has n = 1 and the -1 pass has n = -1, which negates both
            ' quantities and swaps each line's warehouse for cboCName. Any other kind makes one
            ' pass with n = 1.
            Dim n As Integer = 1
            If DID <> pnlTop.Tag Then n = -1
            Dim IVID As Long = stpInVoice(Enums.TriAction.Insert, SanadID, PID, lblPName.Tag, Val(txtCode.Text.Replace(",", "")), txtDescription.Text.Trim, "", DID, pnlBottom.Tag = 1, Val(cboMtID.SelectedValue), nudMtPercent.Value,
                                          DriverID, If(DriverID > 0, "", cboDriver.Text.Trim), chkBnf.Checked, rdbPermanent.Checked, If(chkPrice2.Checked, txtPrice2.Text, ""))
            If IVID < 1 Then Exit Sub
            ' Only the invoice of the form's own kind is shown in txtIVID.
            If n = 1 Then txtIVID.Text = IVID
            For Each r As DataGridViewRow In dgv.Rows
                If Not r.Visible Then Continue For
                ' The discount flag is True when the row's WDiscount text holds the currency word
                ' rather than a percent sign.
                Dim LineID As Long = stpIVHistory(Enums.TriAction.Insert, r.Cells("FiMain").Value, r.Cells("Currency").Value, r.Cells("Currency_id").Value, r.Cells("Quantity").Value * n, r.Cells("Fi").Value,
                    r.Cells("Prop1").Value & "", r.Cells("Prop2").Value & "", r.Cells("Prop3").Value & "", r.Cells("Prop4").Value & "", r.Cells("Prop5").Value & "", r.Cells("Prop6").Value & "", r.Cells("Description").Value & "",
                    r.Cells("GID").Value, If(n = 1, r.Cells("SID").Value, cboCName.SelectedValue), r.Cells("PtID").Value, IVID, r.Cells("BaseFi").Value, (r.Cells("WDiscount").Value & "").Contains("ريال"),
                    r.Cells("DiscountedFi").Value, r.Cells("MtPercent").Value, CDbl(r.Cells("BaseQuantity").Value) * n, CDbl(r.Cells("Oft").Value))
                ' Any failed line or link stops the save; in insert mode the kept txtSanadID lets
                ' the next attempt delete the partial document.
                If LineID < 1 OrElse stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, LineID) < 1 Then Exit Sub
            Next
        Next
        ' Settlement rows are written only for a new invoice; an edit settles through the document
        ' editor with the change.
        If Settle AndAlso Me.Tag <> "Update" Then
            ' AddDiscount reads both totals with the sign of the lines.
            If Val(txtDiscountAmount.Text.Replace(",", "")) <> 0 AndAlso Val(txtSum.Text.Replace(",", "")) <> 0 Then
                ' Example: for a -1 invoice PaySign is -1, so both totals are stored positive; for
                ' -2 or -22 they are stored negative.
                txtSum.Tag = Val(txtSum.Text.Replace(",", "")) * -PaySign
                txtDiscountAmount.Tag = Val(txtDiscountAmount.Text.Replace(",", "")) * -PaySign
                If AddDiscount() Is Nothing Then Exit Sub
            End If
            ' Example: a -1 invoice of 1200000 is settled as -1200000, a -2 invoice as +1200000.
            PayAmount *= PaySign
            ' Starts at 1 so a document-editor settlement, which writes no row here, passes the
            ' check below.
            Dim RowID As Long = 1
            If sender Is btnCash Then
                Using cmd As New SqlCommand("Insert into CHistory(SanadID,CID,PID,PName,Amount,SerialNo,Description) values(@SanadID,@CID,@PID,@PName,@Amount,'',@Description);select SCOPE_IDENTITY()", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", SanadID) : cmd.Parameters.AddWithValue("@CID", cboCName.SelectedValue) : cmd.Parameters.AddWithValue("@PID", PID)
                    cmd.Parameters.AddWithValue("@PName", lblPName.Tag) : cmd.Parameters.AddWithValue("@Amount", PayAmount) : cmd.Parameters.AddWithValue("@Description", txtDescription.Text.Trim)
                    ' SCOPE_IDENTITY returns the new CHistory ID, which stpSHistory links to the
                    ' document; its result becomes RowID.
                    RowID = stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, CHID:=cmd.ExecuteScalar)
                End Using
                ' The chosen cash box is stored in the registry under the invoice kind, one value
                ' per kind.
                SetRegistryValue(pnlTop.Tag.ToString, "SelectedValue", cboCName.SelectedValue, Microsoft.Win32.RegistryValueKind.String)
            ElseIf sender Is btnCredit Then
                ' The credit uses RDate from the dialog as its due date and is linked only when
                ' stpCredit returned an ID.
                RowID = stpCredit(Enums.TriAction.Insert, SanadID, PID, PayAmount, RDate, txtDescription.Text.Trim, True)
                If RowID > 0 Then RowID = stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, CrID:=RowID)
            ElseIf sender Is btnBHIn Then
                ' The card row goes to the bank found on the first pass, with the serial from the
                ' terminal reply.
                RowID = stpBHistory(Enums.TriAction.Insert, SanadID, PID, lblPName.Tag, txtSerialNo.Text, PayAmount, mskIDate.SelectedDate, Description:=txtDescription.Text.Trim, BID:=CLng(Bid))
                If RowID > 0 Then RowID = stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, BHID:=RowID)
            End If
            ' A failed settlement row stops before the editor, SMS and print.
            If RowID < 1 Then Exit Sub
        End If
        ' The voucher's remainder is settled to 0 by rows of the settlement's sign, so it opens
        ' with the amount against that sign; an edit's with the change, its saved rows counted.
        If Settle AndAlso sender Is btnPayment Then frmDocInsert.MeIni(Me, SanadID, mskIDate.SelectedDate, CULng(Val(cboPName.SelectedValue)), cboPName.Text.Trim, txtDescription.Text.Trim, IIf(Me.Tag = "Update", "Update", "Insert"), pnlTop.Tag, IIf(Me.Tag = "Update", (OldPayAmount - PayAmount) * PaySign, -PayAmount), Val(txtWTax.Text.Replace(",", "")))
        ' SMS to the person (SendSms checks licence position 14), then the print and the reset.
        If PID > 0 Then SendSms(cboPName.Text.Trim, PID, mskIDate.SelectedDate, txtCode.Text, txtPureSum.Text)
        Dim pr As DataRow = Nothing
        If PID > 0 Then pr = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)
        ' f returns "" when there is no listed person, so the print fields are cleared instead of
        ' keeping the previous invoice's values.
        Dim f = Function(c As String) If(pr Is Nothing, "", pr(c).ToString)
        ' cboPNameValue is Nothing for a typed name, so only a listed person is carried as an ID.
        PID2 = PID : cboPNameValue = If(PID > 0, CObj(PID), Nothing) : cboPNameText = cboPName.Text
        Caption = f("Caption") : HTel = f("HTel") : STel = f("STel") : MTel = f("MTel") : SAddress = f("SAddress") : NickName = f("NickName") : CompanyName = f("CompanyName")
        BusinessTitle = f("BusinessTitle") : EconomicCode = f("EconomicCode") : PostalCode = f("PostalCode") : NationalCode = f("NationalCode") : AccountNo = f("AccountNo") : ShabaNo = f("ShabaNo") : ATMCardNo = f("ATMCardNo")
        ' The print reads the person's latest left (row 0) and right (row 1) measurements.
        dtOpticalProps = New DataTable
        For Each c In {"IDate", "SPH", "CYL", "AXIS", "ADD", "Height", "DistanceIPD", "NearIPD", "PRISM", "PrismBase", "FullColor", "Gradual", "ColorPercentage", "IsLeft"} : dtOpticalProps.Columns.Add(c) : Next
        ' Two blank rows are always present, so the print finds rows 0 and 1 even when nothing is
        ' fetched.
        dtOpticalProps.Rows.Add() : dtOpticalProps.Rows.Add()
        If PID > 0 AndAlso chkPrint.Checked Then
            ' IsLeft "L" fills row 0 and anything else row 1; a later fetched row overwrites an
            ' earlier one for the same side.
            For Each r As DataRow In DAOpticalProps.FetchData("0000/00/00", mskIDate.SelectedDate, PID).Rows
                For Each c As DataColumn In dtOpticalProps.Columns : dtOpticalProps.Rows(If(r("IsLeft").ToString = "L", 0, 1))(c.ColumnName) = r(c.ColumnName) : Next
            Next
        End If
        PrintingIt()
    End Sub

    ''' <summary>
    ''' On Enter, pnlTop is scanned for any other tab-stop control, btnPInsert excepted, with a
    ''' higher TabIndex. If none is found the loop ends with i equal to the count and focus jumps to
    ''' cboGName to start a line.
    ''' </summary>
    Private Sub cboFee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        cboFee.KeyPress
        ' Keys other than Enter are left to the control.
        If Asc(e.KeyChar) <> Keys.Enter Then Exit Sub
        Dim i As Integer
        For i = 0 To Me.pnlTop.Controls.Count - 1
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
        ' ROUND with a nonzero third argument truncates in SQL Server, so a stock of 12.7 shows as
        ' 12. Only Main=1 rows of this warehouse and good up to the invoice date are summed.
        cmdText = "select Round(sum(Tedad),0,1) from vewIVHistory where " & _
                  "SID=@SID and Main=1 and GID=@GID and IDate<=@IDate"
        Dim prms As New List(Of SqlParameter)
        prms.Add(New SqlParameter("@SID", cboSName.SelectedValue.ToString))
        prms.Add(New SqlParameter("@GID", txtGID.Text))
        prms.Add(New SqlParameter("@IDate", mskIDate.SelectedDate.ToString))
        For J As Integer = 1 To 6
            ' A property box whose Tag is True narrows the sum to its exact value; property 3 is
            ' taken from the expiry date picker.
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
        ' SUM over no rows gives NULL, shown as 0.
        If IsDBNull(SumTedad) OrElse _
           IsNothing(SumTedad) Then SumTedad = 0
        Dim vRatio As Double = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("Ratio")
        ' A ratio of 0 is treated as 1, so no second unit is shown.
        If vRatio = 0 Then vRatio = 1
        Dim vRUnit As Object = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("RUnit")
        Dim vWUnit As Object = ds.Tables("GName").Rows.Find(cboGName.SelectedValue)("WUnit")
        ' Example: 1234.5 is shown as "1,234.5" followed by the unit name.
        Me.txtSumTedad.Text = Format(SumTedad, "###,0.####") + " " + vRUnit
        If vRatio = 1 Then Exit Sub
        ' The second-unit form of the same quantity is added in brackets only when the ratio is
        ' not 1.
        txtSumTedad.Text &= " [" & WTedadCalc(CType(SumTedad, Single), vRatio, vRUnit, vWUnit) & "]"
    End Sub

    Private Sub txtInvNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvNo.Enter
        ' Sel is applied to the box on entry.
        Sel(sender)
    End Sub

    Private Sub txtInvNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtInvNo.KeyPress
        ' With fewer than two units the unit box is skipped and Enter goes straight to the price.
        If Asc(e.KeyChar) = Keys.Enter AndAlso cboUnit.Items.Count < 2 Then
            cboFi.Focus()
        Else
            FocusNextControl(sender.Parent, sender, e)
        End If

        ' TextBoxFiltering runs after the focus move with a digits-only set.
        TextBoxFiltering("0123456789", e)
    End Sub

    Private Sub txtInvNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvNo.Leave
        ' An empty or non-positive number leaves the price as it is.
        If Val(txtInvNo.Text.Trim) < 1 Then Exit Sub
        Dim Fi As Object = Nothing
        Using cmd As New SqlCommand
            ' ExecuteScalar takes the first price this good had on the invoice with the typed
            ' code. For kind -11 only -2 invoices are searched, for -22 only -1 invoices; a code
            ' with no match writes 0 into the price.
            cmd.CommandText = "select Fi from InVoice inner join IVHistory on " & _
                              "IVHistory.IVID=InVoice.ID where IVHistory.GID=@GID" & _
                              " and InVoice.Code=@Code"
            cmd.Parameters.AddWithValue("@GID", txtGID.Text)
            cmd.Parameters.AddWithValue("@Code", txtInvNo.Text)
            If pnlTop.Tag = -11 Then
                cmd.CommandText &= " and DID=-2"
            ElseIf pnlTop.Tag = -22 Then
                cmd.CommandText &= " and DID=-1"
            End If
            cmd.Connection = cnnAccounting
            Fi = cmd.ExecuteScalar()
        End Using
        If IsNothing(Fi) OrElse IsDBNull(Fi) Then Fi = 0
        cboFi.Text = Format(Fi, "###,0.####")
    End Sub

    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cboUnit.SelectedIndexChanged
        ' Ignores changes fired while the list has no ValueMember yet.
        If String.IsNullOrWhiteSpace(cboUnit.ValueMember) Then Exit Sub
        ' Tag holds the previous unit value, so re-selecting the same value does not multiply
        ' twice; e.g. price 5,000 with a unit value of 12 becomes 60,000.
        If cboUnit.Tag <> cboUnit.SelectedValue Then
            cboFi.Text = Val(cboFi.Text.Replace(",", "")) * cboUnit.SelectedValue
        End If
        cboUnit.Tag = cboUnit.SelectedValue
    End Sub

    Private Sub frmInVoiceFF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Insert Then btnPInsert.PerformClick()
        If e.KeyCode = Keys.F1 Then btnGInsert.PerformClick()
        If e.KeyCode = Keys.F2 Then
            If cboPName.SelectedValue Is Nothing Then
                MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                cboPName.Focus()
            Else
                ' The display value is kept so the person can be reselected after the list is
                ' refilled.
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

        ' F5 works only when the character at index 17 of strV, padded with "0" to 20 characters,
        ' converts to True.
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

        ' F6 follows the main menu item's enabled state.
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
        ' F8, F9, F11 and F12 call the shared payment handler with the matching button as sender,
        ' and only when that button is enabled; the sender tests inside choose the settlement.
        If e.KeyCode = Keys.F8 AndAlso btnCash.Enabled Then btnPayment_Click(btnCash, EventArgs.Empty)
        If e.KeyCode = Keys.F9 AndAlso btnCredit.Enabled Then btnPayment_Click(btnCredit, EventArgs.Empty)
        If e.KeyCode = Keys.F11 AndAlso btnBHIn.Enabled Then btnPayment_Click(btnBHIn, EventArgs.Empty)
        If e.KeyCode = Keys.F12 AndAlso btnPayment.Enabled Then btnPayment_Click(btnPayment, EventArgs.Empty)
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
        ' Both boxes are formatted as currency on every change.
        FormatCur(sender, False, True)
    End Sub

    Private Sub cboDType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        cboDType.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    ''' <summary>
    ''' Returns Round((quantity - Oft) * Fi), with Math.Round sending midpoints to the even number.
    ''' </summary>
    Private Function CalcAmount(ByVal Fi As Double) As Double
        Dim vTedad As Object = Val(txtTedad.Text.Replace(",", ""))
        Dim vOft As Object = Val(txtOft.Text.Replace(",", ""))
        ' For the second unit, quantity and Oft are scaled up and the price down by the unit's
        ' value, giving the same product. Example: 3 boxes of 12 at 60,000 gives 36 * 5,000 =
        ' 180,000.
        If cboUnit.SelectedIndex = 1 Then
            vTedad *= cboUnit.SelectedValue
            vOft *= cboUnit.SelectedValue
            Fi /= cboUnit.SelectedValue
        End If
        Return Round((vTedad - vOft) * Fi)
    End Function

    Private Sub mnuUpdateRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUpdateRow.Click
        ' Uses the same year, panel and date checks as the save before touching the entry
        ' controls.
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
            ' cboGName is rebound to the full GName table if it holds another source, then cleared
            ' before the row's good is chosen by code; an error is shown and copying continues.
            If cboGName.DataSource IsNot ds.Tables("GName") Then
                RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
            End If
            cboGName.SelectedIndex = -1
            cboGName.Text = String.Empty
            ' The list's codes are Int64 (Good.Code) and Mono matches SelectedValue by type.
            cboGName.SelectedValue = CLng(dgv.SelectedRows(0).Cells("Code").Value)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The Leave handler is run by hand so the good's data is loaded before the unit and price
        ' are set.
        cboGName_Leave(cboGName, EventArgs.Empty)
        'Unit
        If Me.cboUnit.Items.Count > 0 Then cboUnit.SelectedIndex = 0
        'Fee
        cboFi.Text = dgv.SelectedRows(0).Cells("FiMain").Value
        'Currency ID
        CurrencyID = dgv.SelectedRows(0).Cells("Currency_id").Value

        ' A Currency_id of -1 marks a line without a currency.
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
        ' The list's IDs are Int64 and Mono matches SelectedValue by type.
        cboPtName.SelectedValue = CLng(dgv.SelectedRows(0).Cells("PtID").Value)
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

        ' Marks the entry panel as editing an existing line rather than adding one.
        pnlInsert.Tag = "Update"

        ' The good cannot be changed while a line is being edited; focus goes to the price.
        cboGName.Enabled = False
        cboFi.Focus()
    End Sub

End Class
