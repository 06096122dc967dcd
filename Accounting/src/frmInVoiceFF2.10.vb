' Runs an invoice entry form: it moves focus between entry controls, prices each line, opens
' history and edit forms for the selected good or person, saves the grid as invoices under one
' document and can settle it, then prints. Control Tags carry the shared state: pnlTop.Tag is the
' invoice kind (-1, -2, -11 and -22 are tested), pnlInsert.Tag switches line entry between
' "Insert" and "Update", Me.Tag = "Update" re-saves an existing document, and cboUnit.Tag keeps
' the last unit multiplier. Option Compare Text makes every string comparison here ignore case,
' including those Tag checks. Saving always goes through btnPayment_Click, whether from its four
' buttons or from F8, F9, F11 and F12.
Option Compare Text

Imports System.Data.SqlClient
Imports ZalleNix.Utility
Imports System.IO
Imports System.Xml.Serialization
Imports Accounting.Enums
Imports Newtonsoft.Json
Imports Telerik.WinControls.UI
Imports PosInterface

Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

#Region "Getter-Setter"


    Private Sub txtTedad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTedad.GotFocus, txtOft.GotFocus
        Sel(sender)
    End Sub

    ''' <summary>
    ''' On Enter, decides whether cboUnit is reached by Tab before focus moves on. With fewer than
    ''' two units there is nothing to pick, so it is skipped. Otherwise the Settings\IV registry
    ''' value named "Unit" (the name without its "cbo" prefix) can turn it on. When that value is
    ''' False, TabStop is left unchanged.
    ''' </summary>
    Private Sub txtTedad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTedad.KeyDown
        With sender
            If e.KeyCode = Keys.Enter Then
                If cboUnit.Items.Count < 2 Then
                    cboUnit.TabStop = False
                ElseIf GetRegistryValue("Settings\IV", cboUnit.Name.Substring(3), True) Then
                    cboUnit.TabStop = True
                End If
                FocusNextControl(.Parent, sender, e)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reprices the line whenever a quantity, Oft, discount or tax box is left. The price comes
    ''' from cboFi. A discount applies only when chkDiscount is checked and strV has a non-"0"
    ''' character at position 15. strV is padded with "0" to 20 characters, so a short strV reads as
    ''' off. cboDType index 1 subtracts a fixed amount per unit; any other index subtracts a
    ''' percent. Example: price 10,000 with 5 percent gives 9,500, which CalcAmount then multiplies.
    ''' </summary>
    Private Sub txtTedad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTedad.Leave, txtDiscount.Leave, _
                                    cboDType.Leave, txtWDiscount.Leave, txtWTax.Leave, txtOft.Leave

        ' Without a selected good there is nothing to price, and txtAmount keeps its old text.
        If cboGName.SelectedValue Is Nothing Then Exit Sub

        ' Commas are the thousands separators that FormatCur adds, and Val stops at the first one:
        ' Val("10,000") would give 10.
        Dim dblFi As Double = Val(cboFi.Text.Replace(",", ""))

        If chkDiscount.Checked AndAlso strV.PadRight(20, "0").Substring(15, 1) Then
            If cboDType.SelectedIndex = 1 Then
                dblFi -= Val(txtDiscount.Text.Replace(",", ""))
            Else
                dblFi -= (dblFi * (Val(txtDiscount.Text.Replace(",", "")) / 100))
            End If
        End If

        txtAmount.Text = CalcAmount(dblFi)
    End Sub

    Private Sub txtTedad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTedad.TextChanged, txtOft.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub txtWTedad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    Private Sub txtWTedad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If Asc(e.KeyChar) = 13 And cboSName.Enabled Then
            cboSName.Focus()
        ElseIf Asc(e.KeyChar) = 13 Then
            cboPtName.Focus()
        End If
    End Sub

    Private Sub txtWTedad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        FormatCur(sender, False, True)
    End Sub

    Private Sub txtAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub NextControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    Private Sub cboPtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        With sender
            FocusNextControl(.Parent, sender, e)
        End With
    End Sub

    Private Sub txtGSDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGSDescription.KeyPress
        With sender
            FocusNextControl(.Parent, sender, e)
        End With
    End Sub

    Private Sub cboProp1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Sel(sender)
    End Sub

    ''' <summary>
    ''' On Enter in a property box, focus goes to the next property panel that can take it. The
    ''' digit at position 7 of the parent's name gives the start: "pnlProp3" gives 3. Panels
    ''' pnlProp4 up to pnlProp &amp; ii are then tried in order, and the first one whose first
    ''' control has TabStop gets focus.
    ''' </summary>
    Private Sub cboProp1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskExpireDate.KeyPress
        If Asc(e.KeyChar) = 13 Then

            Dim intIndex As Integer = Val(sender.Parent.Name.Substring(7, 1))
            Dim i As Integer
            For i = intIndex To ii - 1
                If pnlInsert.Controls("pnlProp" & i + 1).Controls(0).TabStop Then
                    pnlInsert.Controls("pnlProp" & i + 1).Controls(0).Focus()
                    Exit For
                End If
            Next

            ' i reaches ii only when the loop ran out without Exit For. In that case the
            ' description box takes focus, or btnOK if the description is not a tab stop.
            If i >= ii Then
                If txtGSDescription.TabStop Then
                    txtGSDescription.Focus()
                Else
                    btnOK.Focus()
                End If
            End If

        End If
    End Sub

#End Region

#Region "Button Click"

    ''' <summary>
    ''' Abandons a line edit. It returns line entry to insert mode, clears the entry fields and
    ''' re-enables cboGName, which mnuUpdateRow_Click disables while a row is being edited.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        pnlInsert.Tag = "Insert"
        txtTedad.Clear()
        txtOft.Clear()
        cboFi.SelectedIndex = -1
        cboFi.Text = String.Empty
        txtAmount.Clear()
        cboGName.Enabled = True
        cboGName.Focus()

    End Sub

    ''' <summary>
    ''' Opens person insert through the main menu item, then refills the person list so the new
    ''' entry can be chosen.
    ''' </summary>
    Private Sub btnPInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPInsert.Click

        frmMain.rmnuPInsert.PerformClick()
        FillcboPName(CStr(cboPName.Tag))
        cboPName.Focus()

    End Sub

    Private Sub btnGInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGInsert.Click

        frmMain.rmnuGInsert.PerformClick()
        FillcboGName(CStr(cboGName.Tag))
        cboGName.Focus()

    End Sub

    Private Sub chkGUpdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        With sender
            FocusNextControl(.Parent, sender, e)
        End With
    End Sub

    ''' <summary>
    ''' Shows the history of the selected good. The form is stored in frmMain.clcIVHistory under key
    ''' -1, which the collection handles as the string "-1". A second click therefore only brings
    ''' the open form forward. RCheck must pass first. MeIni runs from a fixed early start date to
    ''' PersianDate.NowDate, and PerformClick on its OK button runs the query at once.
    ''' </summary>
    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click

        If frmMain.clcIVHistory.Contains(-1) Then
            frmMain.clcIVHistory("-1").BringToFront()
            Exit Sub
        End If

        If cboGName.SelectedValue Is Nothing Then
            MsgBox("هیچ کالایی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboGName.Focus()
            Exit Sub
        End If

        If Not RCheck(CurrentUser_Value, 200001, True) Then Exit Sub

        Dim ivh As New frmIVHistory

        frmMain.clcIVHistory.Add(ivh, -1)
        ivh.Tag = -1
        ivh.MeIni("1380/01/01", PersianDate.NowDate, True, True, CULng(cboGName.SelectedValue), 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, 0, 0)
        ivh.btnOK.PerformClick()

    End Sub

    ''' <summary>
    ''' Works like btnIn_Click under key -2 with its own RCheck code. It also requires a person,
    ''' whose trimmed name is passed to MeIni as a filter.
    ''' </summary>
    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click

        If frmMain.clcIVHistory.Contains(-2) Then
            frmMain.clcIVHistory("-2").BringToFront()
            Exit Sub
        End If

        If cboPName.SelectedValue Is Nothing Then
            MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "خطا")
            cboPName.Focus()
        Else

            If Not RCheck(CurrentUser_Value, 200002, True) Then Exit Sub

            Dim ivh As New frmIVHistory

            frmMain.clcIVHistory.Add(ivh, -2)
            ivh.Tag = -2
            ivh.MeIni("1380/01/01", PersianDate.NowDate, True, True, CULng(cboGName.SelectedValue), 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, cboPName.Text.Trim, 0, 0, 0)
            ivh.btnOK.PerformClick()

        End If
    End Sub

    ''' <summary>
    ''' Opens the selected good for editing. sender.Tag holds the selected value across
    ''' FillcboGName, which rebuilds the list, so the same good can be selected again afterwards.
    ''' txtGID receives the ID column of the GName row found by that value. If the refill returns
    ''' False, nothing is reselected.
    ''' </summary>
    Private Sub btnGUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGUpdate.Click

        If cboGName.SelectedValue Is Nothing Then
            MsgBox("هیچ کالایی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboGName.Focus()
            Exit Sub
        End If

        sender.Tag = cboGName.SelectedValue
        txtGID.Text = ds.Tables("GName").Rows.Find(cboGName.SelectedValue).Item("ID")

        frmGoodInsert.MeIni(Me, txtGID.Text)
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
    Private Sub btnPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayment.Click, btnCash.Click, btnCredit.Click, btnBHIn.Click
        ' Nothing is saved unless CYear is true and the header panel is enabled.
        If Not CYear OrElse Not pnlTop.Enabled Then Exit Sub
        ' Only visible rows are counted because the save loop skips hidden ones.
        If dgv.Rows.GetRowCount(DataGridViewElementStates.Visible) < 1 Then
            MsgBox("هیچ کالایی در فاکتور وارد نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboGName.Focus()
            Exit Sub
        End If
        If Not CheckDate(mskIDate) Then Exit Sub
        ' Settlement needs chkBnf checked and pnlBottom.Tag = 1. Otherwise only the invoice and
        ' its lines are written.
        Dim Settle As Boolean = chkBnf.Checked AndAlso pnlBottom.Tag = 1
        Dim PID As Long = 0
        ' PID is the ID column of the InFactP row for the chosen person. It stays 0 when the name
        ' was typed rather than picked.
        If cboPName.SelectedValue IsNot Nothing Then PID = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)("ID")
        If Settle AndAlso sender Is btnCredit AndAlso PID = 0 Then
            MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboPName.Focus()
            Exit Sub
        End If
        ' AndAlso binds tighter than OrElse, so a cash box is required when settling, or for a -2
        ' invoice without chkBnf. That second case is the transfer, whose lines go into cboCName.
        If sender Is btnCash AndAlso (Settle OrElse Not chkBnf.Checked AndAlso pnlTop.Tag = -2) AndAlso cboCName.SelectedValue Is Nothing Then
            MsgBox(lblCName.Text.Replace(":", "") & " انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
            cboCName.Focus()
            Exit Sub
        End If
        ' Example: a sum of 1,200,000 with a 200,000 discount gives 1,000,000 to pay.
        Dim PayAmount As Double = Val(txtSum.Text.Replace(",", "")) - Val(txtDiscountAmount.Text.Replace(",", ""))
        Dim PaySign As Integer = -1
        If pnlTop.Tag = -2 OrElse pnlTop.Tag = -22 Then PaySign = 1
        Dim RDate As String = mskIDate.SelectedDate
        ' RDate starts as the invoice date, and frmRDate can change it. Cancelling that dialog
        ' stops the save before anything is written.
        If Settle AndAlso sender Is btnCredit AndAlso frmRDate.MeIni(RDate, 0, pnlTop.Tag) <> DialogResult.OK Then Exit Sub
        ' PosSerialNo is still Nothing until the terminal has answered. This first pass only picks
        ' a bank and requests payment, then leaves. Bid is kept in a field so the second pass can
        ' credit that bank.
        If Settle AndAlso sender Is btnBHIn AndAlso PosSerialNo Is Nothing Then
            ' The amount goes into the first bank that has a card terminal.
            Using cmd As New SqlCommand("select top 1 ID from Bank where PosIP<>'' order by ID", cnnAccounting)
                ' Appending "" turns a Nothing result, when no bank has a PosIP, into "" for the
                ' check below.
                Bid = cmd.ExecuteScalar & ""
            End Using
            If Bid = "" Then
                MsgBox("هیچ بانکی با کارتخوان تعریف نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                Exit Sub
            End If
            pcposP.RequestPayment(CLng(PayAmount))
            Exit Sub
        End If
        ' The serial is moved into txtSerialNo and cleared, so the next card payment asks the
        ' terminal again.
        txtSerialNo.Text = PosSerialNo : PosSerialNo = Nothing
        ' A person from the list is kept by ID, a typed name as the invoice's own PName.
        lblPName.Tag = String.Empty : If PID = 0 Then lblPName.Tag = cboPName.Text.Trim
        Dim SanadID As Long = Val(txtSanadID.Text)
        If Me.Tag = "Update" Then
            If stpD(Enums.TriAction.Update, mskIDate.SelectedDate, PID, cboPName.Text.Trim, txtDescription.Text.Trim, 0, -1, SanadID, False) < 1 Then Exit Sub
            ' The document's invoices and lines are written again from the grid.
            For Each q In {"delete from SHistory where IVHID in (select ID from IVHistory where IVID in (select ID from InVoice where SanadID=@SanadID))",
                           "delete from IVHistory where IVID in (select ID from InVoice where SanadID=@SanadID)", "delete from InVoice where SanadID=@SanadID"}
                ' Children are deleted first. SHistory rows are found through IVHistory, and
                ' IVHistory through InVoice, so deleting a parent first would leave the later
                ' subqueries empty and the child rows behind.
                Using cmd As New SqlCommand(q, cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", SanadID)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Else
            ' A document left by a save that stopped half way is removed first.
            If SanadID > 0 Then stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, SanadID, False)
            ' The new document ID is stored in txtSanadID before the check. If a later step fails,
            ' the next insert attempt finds it and deletes that document first.
            SanadID = stpD(Enums.TriAction.Insert, mskIDate.SelectedDate, PID, cboPName.Text.Trim, txtDescription.Text.Trim, pnlTop.Tag)
            txtSanadID.Text = SanadID
            If SanadID < 1 Then Exit Sub
        End If
        ' A driver from the list is passed by ID. A typed driver name is passed only when DriverID
        ' is 0.
        Dim DriverID As Long = 0
        If cboDriver.SelectedValue IsNot Nothing Then DriverID = ds.Tables("InFactDrv").Rows.Find(cboDriver.SelectedValue)("ID")
        ' A transfer (-2 without chkBnf) also brings the lines into the warehouse in cboCName
        ' through a -1 invoice of the same document.
        For Each DID As Integer In If(Not chkBnf.Checked AndAlso pnlTop.Tag = -2, {-2, -1}, {CInt(pnlTop.Tag)})
            ' The extra -1 invoice of a transfer gets n = -1. Its quantities are negated, and its
            ' stock column takes cboCName instead of the row's SID. Example: a row of 5 is written
            ' as 5 under -2 and as -5 under -1.
            Dim n As Integer = 1
            If DID <> pnlTop.Tag Then n = -1
            Dim IVID As Long = stpInVoice(Enums.TriAction.Insert, SanadID, PID, lblPName.Tag, Val(txtCode.Text.Replace(",", "")), txtDescription.Text.Trim, "", DID, pnlBottom.Tag = 1, Val(cboMtID.SelectedValue), nudMtPercent.Value,
                                          DriverID, If(DriverID > 0, "", cboDriver.Text.Trim), chkBnf.Checked, rdbPermanent.Checked, If(chkPrice2.Checked, txtPrice2.Text, ""))
            If IVID < 1 Then Exit Sub
            ' txtIVID always holds the main invoice's ID, never the extra one's.
            If n = 1 Then txtIVID.Text = IVID
            For Each r As DataGridViewRow In dgv.Rows
                If Not r.Visible Then Continue For
                ' A WDiscount text carrying the rial word marks a fixed-amount discount. A "%"
                ' marks a percent, matching how mnuUpdateRow_Click reads the cell back.
                Dim LineID As Long = stpIVHistory(Enums.TriAction.Insert, r.Cells("FiMain").Value, r.Cells("Currency").Value, r.Cells("Currency_id").Value, r.Cells("Quantity").Value * n, r.Cells("Fi").Value,
                    r.Cells("Prop1").Value & "", r.Cells("Prop2").Value & "", r.Cells("Prop3").Value & "", r.Cells("Prop4").Value & "", r.Cells("Prop5").Value & "", r.Cells("Prop6").Value & "", r.Cells("Description").Value & "",
                    r.Cells("GID").Value, If(n = 1, r.Cells("SID").Value, cboCName.SelectedValue), r.Cells("PtID").Value, IVID, r.Cells("BaseFi").Value, (r.Cells("WDiscount").Value & "").Contains("ريال"),
                    r.Cells("DiscountedFi").Value, r.Cells("MtPercent").Value, CDbl(r.Cells("BaseQuantity").Value) * n, CDbl(r.Cells("Oft").Value))
                ' Each line is also linked to the document through stpSHistory. Any failure stops
                ' the save part way, which the half-done document handling covers.
                If LineID < 1 OrElse stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, LineID) < 1 Then Exit Sub
            Next
        Next
        ' Settlement rows are written only for a new document, never on an update.
        If Settle AndAlso Me.Tag <> "Update" Then
            ' AddDiscount reads both totals with the sign of the lines.
            If Val(txtDiscountAmount.Text.Replace(",", "")) <> 0 AndAlso Val(txtSum.Text.Replace(",", "")) <> 0 Then
                ' Example: on a -1 invoice PaySign is -1, so a sum of 1,200,000 goes into the Tag
                ' as 1,200,000. On a -2 invoice it goes in as -1,200,000.
                txtSum.Tag = Val(txtSum.Text.Replace(",", "")) * -PaySign
                txtDiscountAmount.Tag = Val(txtDiscountAmount.Text.Replace(",", "")) * -PaySign
                If AddDiscount() Is Nothing Then Exit Sub
            End If
            ' From here PayAmount is signed: 1,000,000 on a -1 invoice becomes -1,000,000.
            PayAmount *= PaySign
            ' RowID starts at 1 so that btnPayment, which writes no settlement row here, passes
            ' the check below.
            Dim RowID As Long = 1
            If sender Is btnCash Then
                ' SCOPE_IDENTITY returns the new CHistory ID, which stpSHistory links to the
                ' document as CHID.
                Using cmd As New SqlCommand("Insert into CHistory(SanadID,CID,PID,PName,Amount,SerialNo,Description) values(@SanadID,@CID,@PID,@PName,@Amount,'',@Description);select SCOPE_IDENTITY()", cnnAccounting)
                    cmd.Parameters.AddWithValue("@SanadID", SanadID) : cmd.Parameters.AddWithValue("@CID", cboCName.SelectedValue) : cmd.Parameters.AddWithValue("@PID", PID)
                    cmd.Parameters.AddWithValue("@PName", lblPName.Tag) : cmd.Parameters.AddWithValue("@Amount", PayAmount) : cmd.Parameters.AddWithValue("@Description", txtDescription.Text.Trim)
                    RowID = stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, CHID:=cmd.ExecuteScalar)
                End Using
                ' The chosen cash box is remembered in the registry under the key named by the
                ' invoice kind.
                SetRegistryValue(pnlTop.Tag.ToString, "SelectedValue", cboCName.SelectedValue, Microsoft.Win32.RegistryValueKind.String)
            ElseIf sender Is btnCredit Then
                ' The credit row carries the due date RDate chosen in frmRDate.
                RowID = stpCredit(Enums.TriAction.Insert, SanadID, PID, PayAmount, RDate, txtDescription.Text.Trim, True)
                If RowID > 0 Then RowID = stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, CrID:=RowID)
            ElseIf sender Is btnBHIn Then
                ' Bid is the bank selected on the terminal pass.
                RowID = stpBHistory(Enums.TriAction.Insert, SanadID, PID, lblPName.Tag, txtSerialNo.Text, PayAmount, mskIDate.SelectedDate, Description:=txtDescription.Text.Trim, BID:=CLng(Bid))
                If RowID > 0 Then RowID = stpSHistory(cnnAccounting, Enums.TriAction.Insert, SanadID, BHID:=RowID)
            End If
            If RowID < 1 Then Exit Sub
        End If
        ' The voucher's remainder is settled to 0 by rows of the settlement's sign, so it opens
        ' with the amount against that sign; an edit's with the change, its saved rows counted.
        If Settle AndAlso sender Is btnPayment Then frmDocInsert.MeIni(Me, SanadID, mskIDate.SelectedDate, CULng(Val(cboPName.SelectedValue)), cboPName.Text.Trim, txtDescription.Text.Trim, IIf(Me.Tag = "Update", "Update", "Insert"), pnlTop.Tag, IIf(Me.Tag = "Update", (OldPayAmount - PayAmount) * PaySign, -PayAmount), Val(txtWTax.Text.Replace(",", "")))
        ' SMS to the person (SendSms checks licence position 14), then the print and the reset.
        If PID > 0 Then SendSms(cboPName.Text.Trim, PID, mskIDate.SelectedDate, txtCode.Text, txtPureSum.Text)
        ' The person's row supplies the fields that PrintingIt uses. f returns "" for every column
        ' when there is no person, so a walk-in sale prints blanks.
        Dim pr As DataRow = Nothing
        If PID > 0 Then pr = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue)
        Dim f = Function(c As String) If(pr Is Nothing, "", pr(c).ToString)
        PID2 = PID : cboPNameValue = If(PID > 0, CObj(PID), Nothing) : cboPNameText = cboPName.Text
        Caption = f("Caption") : HTel = f("HTel") : STel = f("STel") : MTel = f("MTel") : SAddress = f("SAddress") : NickName = f("NickName") : CompanyName = f("CompanyName")
        BusinessTitle = f("BusinessTitle") : EconomicCode = f("EconomicCode") : PostalCode = f("PostalCode") : NationalCode = f("NationalCode") : AccountNo = f("AccountNo") : ShabaNo = f("ShabaNo") : ATMCardNo = f("ATMCardNo")
        ' The print reads the person's latest left (row 0) and right (row 1) measurements.
        dtOpticalProps = New DataTable
        ' The table always has these 14 columns and two empty rows, so it exists even when nothing
        ' is fetched.
        For Each c In {"IDate", "SPH", "CYL", "AXIS", "ADD", "Height", "DistanceIPD", "NearIPD", "PRISM", "PrismBase", "FullColor", "Gradual", "ColorPercentage", "IsLeft"} : dtOpticalProps.Columns.Add(c) : Next
        dtOpticalProps.Rows.Add() : dtOpticalProps.Rows.Add()
        If PID > 0 AndAlso chkPrint.Checked Then
            ' Each fetched row is copied by column name onto row 0 when IsLeft is "L" and onto row
            ' 1 otherwise. Later rows overwrite earlier ones. The fetch must return every column
            ' listed above.
            For Each r As DataRow In DAOpticalProps.FetchData("0000/00/00", mskIDate.SelectedDate, PID).Rows
                For Each c As DataColumn In dtOpticalProps.Columns : dtOpticalProps.Rows(If(r("IsLeft").ToString = "L", 0, 1))(c.ColumnName) = r(c.ColumnName) : Next
            Next
        End If
        PrintingIt()
    End Sub

#End Region

    ''' <summary>
    ''' On Enter, focus jumps to cboGName when no other tab-stop control in pnlTop, btnPInsert
    ''' aside, has a higher TabIndex. That starts line entry. Otherwise focus moves to the next
    ''' control as usual. Keys.Return equals the character code 13.
    ''' </summary>
    Private Sub cboFee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboFee.KeyPress
        If Asc(e.KeyChar) <> Keys.Return Then Exit Sub

        Dim i As Integer = 0
        While i <= pnlTop.Controls.Count - 1
            If pnlTop.Controls(i) IsNot btnPInsert AndAlso pnlTop.Controls(i) IsNot sender AndAlso pnlTop.Controls(i).TabStop AndAlso pnlTop.Controls(i).TabIndex > sender.TabIndex Then
                Exit While
            End If
            i += 1
        End While

        If i = pnlTop.Controls.Count Then
            cboGName.Focus()
        Else
            FocusNextControl(sender.Parent, sender, e)
        End If
    End Sub

    Private Sub btnQuantity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtInvNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvNo.Enter
        Sel(sender)
    End Sub

    ''' <summary>
    ''' With fewer than two units, Enter skips the unit box and goes straight to the price.
    ''' TextBoxFiltering then keeps the code digits-only.
    ''' </summary>
    Private Sub txtInvNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvNo.KeyPress
        If Asc(e.KeyChar) = 13 AndAlso cboUnit.Items.Count < 2 Then
            cboFi.Focus()
        Else
            FocusNextControl(sender.Parent, sender, e)
        End If
        TextBoxFiltering("0123456789", e)
    End Sub

    ''' <summary>
    ''' Fills the price from an earlier invoice with this code for the same good. On a -11 form only
    ''' -2 invoices are searched, on a -22 form only -1 invoices, and on other forms any kind.
    ''' ExecuteScalar takes the first match. No match shows 0, and 12500.5 would show as "12,500.5".
    ''' </summary>
    Private Sub txtInvNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvNo.Leave
        ' Blank or zero codes are ignored.
        If Val(txtInvNo.Text.Trim) < 1 Then Exit Sub

        Dim Fi As Object = Nothing

        Using cmd As New SqlCommand
            cmd.CommandText = "select Fi from InVoice inner join IVHistory on IVHistory.IVID=InVoice.ID where IVHistory.GID=@GID and InVoice.Code=@Code"
            cmd.Parameters.AddWithValue("@GID", txtGID.Text)
            cmd.Parameters.AddWithValue("@Code", txtInvNo.Text)
            If pnlTop.Tag = -11 Then
                cmd.CommandText &= " and DID=-2"
            ElseIf pnlTop.Tag = -22 Then
                cmd.CommandText &= " and DID=-1"
            End If
            cmd.Connection = cnnAccounting
            Fi = cmd.ExecuteScalar
        End Using

        If IsNothing(Fi) OrElse IsDBNull(Fi) Then Fi = 0

        cboFi.Text = Format(Fi, "###,0.####")
    End Sub

    ''' <summary>
    ''' ValueMember is empty while the list is being bound, so the handler waits until then. When
    ''' the multiplier changes, the price is multiplied by the new value: 5,000 with a unit of 12
    ''' becomes 60,000. cboUnit.Tag stops a repeated selection of the same value from multiplying
    ''' twice.
    ''' </summary>
    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUnit.SelectedIndexChanged
        If String.IsNullOrWhiteSpace(cboUnit.ValueMember) Then Exit Sub
        If cboUnit.Tag <> cboUnit.SelectedValue Then cboFi.Text = Val(cboFi.Text.Replace(",", "")) * cboUnit.SelectedValue
        cboUnit.Tag = cboUnit.SelectedValue
    End Sub

#Region "Special routins"

    ''' <summary>
    ''' Keyboard shortcuts for the whole form. Insert and F1 add a person or a good, F2 edits the
    ''' person, F3 and F4 show history, and F7 edits the good. F8, F9 and F11 settle only while
    ''' their buttons are enabled, and F12 opens the document editor. F5 needs a non-"0" strV
    ''' position 17, and F6 needs the person-details menu to be enabled.
    ''' </summary>
    Private Sub frmInVoiceFF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Insert Then
            btnPInsert.PerformClick()
        End If

        If e.KeyCode = Keys.F1 Then
            btnGInsert.PerformClick()
        End If

        If e.KeyCode = Keys.F2 Then
            If cboPName.SelectedValue Is Nothing Then
                MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                cboPName.Focus()
            Else
                ' The selection is saved before FillcboPName rebuilds the list, then put back.
                Dim PValue As Object = cboPName.SelectedValue
                Dim FactPID As Object = ds.Tables("InFactP").Rows.Find(cboPName.SelectedValue).Item("ID")
                frmPInsert.MeIni(Me, TriAction.Update, CType(FactPID, Long))
                If Not FillcboPName(Nothing) Then Exit Sub
                cboPName.SelectedValue = PValue
                cboPName.Focus()
            End If
        End If

        If e.KeyCode = Keys.F3 Then
            btnIn.PerformClick()
        End If

        If e.KeyCode = Keys.F4 Then
            btnOut.PerformClick()
        End If

        If strV.PadRight(20, "0").Substring(17, 1) AndAlso e.KeyCode = Keys.F5 Then
            If cboPName.SelectedValue Is Nothing Then
                MsgBox("لطفا شخص را انتخاب نمایید", MsgBoxStyle.Information, "حسابداری فارس")
                cboPName.Focus()
                Exit Sub
            End If
            Dim PersonName As Object = cboPName.Text
            Dim PCode As Object = cboPName.SelectedValue
            Dim frm As frmOpticalProps = frmOpticalProps.Create(PersonName, PCode)
            frm.Show()
            frm.BringToFront()
            frm.btnOK.Focus()
        End If

        If frmMain.rmnuPDetails.Enabled AndAlso e.KeyCode = Keys.F6 Then
            If cboPName.SelectedValue Is Nothing Then
                MsgBox("هیچ شخصی انتخاب نشده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                cboPName.Focus()
            Else
                Dim PCode As Object = cboPName.SelectedValue
                Dim Pdetail As New frmPDetails
                Pdetail.MeIni(PCode)
            End If
        End If

        If (e.KeyCode = Keys.F7) Then
            btnGUpdate.PerformClick()
        End If

        If e.KeyCode = Keys.F8 AndAlso btnCash.Enabled Then
            btnPayment_Click(btnCash, EventArgs.Empty)
        End If
        If e.KeyCode = Keys.F9 AndAlso btnCredit.Enabled Then
            btnPayment_Click(btnCredit, EventArgs.Empty)
        End If

        If e.KeyCode = Keys.F11 AndAlso btnBHIn.Enabled Then
            btnPayment_Click(btnBHIn, EventArgs.Empty)
        End If

        If e.KeyCode = Keys.F12 Then
            btnPayment_Click(btnPayment, EventArgs.Empty)
        End If

    End Sub

    Private Sub txtDiscount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.GotFocus, txtWDiscount.GotFocus, txtWTax.GotFocus
        Sel(sender)
    End Sub

    Private Sub txtDiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscount.KeyPress, txtWDiscount.KeyPress, txtWTax.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged, txtWTax.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub cboDType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDType.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

#End Region

#Region "Function routins"

    ''' <summary>
    ''' Returns (quantity - Oft) × price, rounded with Math.Round's default round-half-to-even. With
    ''' the second unit selected, the quantities are multiplied by its value and the price divided
    ''' by it, which keeps the product the same. Example: 2 boxes of 12 at 60,000 gives 24 × 5,000 =
    ''' 120,000.
    ''' </summary>
    Private Function CalcAmount(ByVal Fi As Double) As Double
        Dim intTedad As Object = Val(txtTedad.Text.Replace(",", ""))
        Dim intOft As Object = Val(txtOft.Text.Replace(",", ""))
        If cboUnit.SelectedIndex = 1 Then
            intTedad *= cboUnit.SelectedValue
            intOft *= cboUnit.SelectedValue
            Fi /= cboUnit.SelectedValue
        End If
        Return Math.Round((intTedad - intOft) * Fi)
    End Function

#End Region


    ''' <summary>
    ''' Loads the selected grid row into the entry controls and switches line entry to "Update". The
    ''' row's IVHID, SID and properties are kept unchanged in the txtOld boxes. cboGName is disabled
    ''' so the good cannot change; btnCancel_Click enables it again.
    ''' </summary>
    Private Sub mnuUpdateRow_Click(sender As Object, e As EventArgs) Handles mnuUpdateRow.Click
        If Not CYear OrElse Not pnlTop.Enabled Then Exit Sub
        If dgv.SelectedRows.Count < 1 OrElse Not dgv.SelectedRows(0).Visible Then Exit Sub
        If Not CheckDate(mskIDate) Then Exit Sub
        txtIVHID.Text = dgv.SelectedRows(0).Cells("IVHID").Value
        txtOldSID.Text = dgv.SelectedRows(0).Cells("SID").Value
        txtOldProp1.Text = dgv.SelectedRows(0).Cells("Prop1").Value.ToString
        txtOldProp2.Text = dgv.SelectedRows(0).Cells("Prop2").Value.ToString
        txtOldProp3.Text = dgv.SelectedRows(0).Cells("Prop3").Value.ToString
        txtOldProp4.Text = dgv.SelectedRows(0).Cells("Prop4").Value.ToString
        txtOldProp5.Text = dgv.SelectedRows(0).Cells("Prop5").Value.ToString
        txtOldProp6.Text = dgv.SelectedRows(0).Cells("Prop6").Value.ToString

        Try
            ' cboGName is bound back to the full GName table, then cleared before setting
            ' SelectedValue, so the row's Code is looked up afresh.
            If cboGName.DataSource IsNot ds.Tables("GName") Then RefreshDataSource(cboGName, ds.Tables("GName"), "GName", "Code", True)
            cboGName.SelectedIndex = -1
            cboGName.Text = String.Empty
            cboGName.SelectedValue = dgv.SelectedRows(0).Cells("Code").Value
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Runs the same handling as leaving the good box, then selects unit 0. FiMain and
        ' BaseQuantity are then shown in that unit without any multiplier.
        cboGName_Leave(cboGName, EventArgs.Empty)
        If cboUnit.Items.Count > 0 Then cboUnit.SelectedIndex = 0
        cboFi.Text = dgv.SelectedRows(0).Cells("FiMain").Value

        Dim Currency_id As Integer
        Currency_id = dgv.SelectedRows(0).Cells("Currency_id").Value
        ' A Currency_id of -1 means the line has no currency.
        If Currency_id > -1 Then
            Chkcurrency.Checked = True
            CmbCurrency.SelectedValue = Currency_id

        Else
            Chkcurrency.Checked = False
            CmbCurrency.Enabled = False
        End If

        txtTedad.Text = dgv.SelectedRows(0).Cells("BaseQuantity").Value
        txtOft.Text = dgv.SelectedRows(0).Cells("Oft").Value
        cboSName.Text = dgv.SelectedRows(0).Cells("SName").Value.ToString
        cboPtName.SelectedValue = CType(dgv.SelectedRows(0).Cells("PtID").Value, Object)
        txtAmount.Text = dgv.SelectedRows(0).Cells("Amount").Value
        txtGSDescription.Text = dgv.SelectedRows(0).Cells("Description").Value.ToString
        txtGID.Text = dgv.SelectedRows(0).Cells("GID").Value.ToString
        cboProp1.Text = dgv.SelectedRows(0).Cells("Prop1").Value.ToString
        cboProp2.Text = dgv.SelectedRows(0).Cells("Prop2").Value.ToString
        mskExpireDate.SelectedDate = dgv.SelectedRows(0).Cells("Prop3").Value.ToString
        cboProp4.Text = dgv.SelectedRows(0).Cells("Prop4").Value.ToString
        cboProp5.Text = dgv.SelectedRows(0).Cells("Prop5").Value.ToString
        cboProp6.Text = dgv.SelectedRows(0).Cells("Prop6").Value.ToString
        nudMtPercent.Value = Val(dgv.SelectedRows(0).Cells("MtPercent").Value)

        ' The discount marker is removed from the text. A "%" selects percent (index 0); anything
        ' else selects a fixed amount (index 1), as txtTedad_Leave expects.
        txtDiscount.Text = dgv.SelectedRows(0).Cells("WDiscount").Value.ToString.Replace("%", "").Replace("ريال", "")
        If dgv.SelectedRows(0).Cells("WDiscount").Value.ToString.Contains("%") Then
            cboDType.SelectedIndex = 0
        Else
            cboDType.SelectedIndex = 1
        End If

        pnlInsert.Tag = "Update"

        cboGName.Enabled = False
        cboFi.Focus()
    End Sub

End Class
