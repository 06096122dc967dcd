' Shows one person's ledger between two dates in a grid with a running balance, and can print or
' log it. MeIni loads the persons list into the combo and shows the form. btnOK_Click builds an
' opening-balance command and a history query into the cmd and SQL fields, stores the person ID in
' the form's Tag, then calls btnRefresh_Click, which does nothing until that has happened. Refresh
' inserts an opening row, turns each history row into a description line and inserts it, while the
' grid's RowsAdded handler keeps the running balance and the debit and credit totals. Printing
' copies visible grid rows into a pht table in ds and hands it to the report form.
Option Compare Text
Imports Telerik.WinControls
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.IO
Public Class frmPDetails
    ''' <summary>
    ''' Built by btnOK_Click with the person ID and both dates written into the text, then extended
    ''' by its filters. btnRefresh_Click loads it into the PHistory table, so a refresh repeats the
    ''' last OK query even if the inputs have changed since.
    ''' </summary>
    Private SQL As String
    ''' <summary>
    ''' Scalar query for the opening balance. It stays Nothing until btnOK_Click first runs, and
    ''' btnRefresh_Click exits while it is. The same-named locals inside the refresh loop shadow it
    ''' and leave it untouched.
    ''' </summary>
    Private cmd As SqlCommand
    ''' <summary>
    ''' Shared by the persons list (PName), the history (PHistory), the per-document due dates
    ''' (Credit) and the print table (pht); disposed when the form closes.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' PCode is a person Code, not an ID, because the combo's value member is Code. If the persons
    ''' list fails to load, the form is never shown. The type-to-filter handler is attached only
    ''' when the saved person filter setting, read into cboPName.Tag, is non-blank.
    ''' </summary>
    Friend Sub MeIni(Optional PCode As Long? = Nothing)
        MdiParent = frmMain
        FormSettings(Me, False, 0)
        GridSettings(dgv, False)
        cboPName.Tag = GetRegistryValue("Settings", frmSettings.cboPersonFilter.Name, String.Empty)
        If Not FillcboPName(cboPName.Tag) Then
            Exit Sub
        End If
        ' Both ends of the range start on the main form's current date.
        mskFDate.SelectedDate = frmMain.lblNow.Text
        mskTDate.SelectedDate = frmMain.lblNow.Text
        ' Widens the dropdown list so it reaches from the combo's left edge to the label's right
        ' edge.
        cboPName.DropDownWidth = lblPName.Right - cboPName.Left
        If Not String.IsNullOrWhiteSpace(cboPName.Tag) Then
            AddHandler cboPName.TextUpdate, AddressOf cboPName_TextUpdate
        End If
        If PCode.HasValue Then
            cboPName.SelectedValue = PCode.Value
        End If
        dgv.Font = New Font(Font.Name, 10, FontStyle.Regular)
        Show()
        mskFDate.Focus()
    End Sub

    Private Sub frmPDetails_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Calls the same settings helpers as MeIni, with True instead of False, as the form
        ' closes.
        FormSettings(Me, True, 0)
        GridSettings(dgv, True)
        ds.Dispose()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles dgv.KeyUp
        ' F3 in the grid opens the search dialog through the search button.
        If e.KeyCode = Keys.F3 Then
            btnSearch.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Runs for every inserted row, including the opening, separator and period-total rows. It
    ''' keeps the running balance in Mandeh, its absolute value in MandehP, and the debit and credit
    ''' totals in txtBed and txtBes. It relies on rows being inserted one at a time at the end, so
    ''' the row above always already holds its balance.
    ''' </summary>
    Private Sub dgvPHistory_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgv.RowsAdded
        SelRow(sender, e.RowIndex)
        ' The separator and total rows have a SanadID that Val reads as 0 ("----" or blank), so
        ' they stop here after SelRow and leave the balance and totals alone.
        If e.RowIndex > 0 AndAlso Val(dgv.Rows(e.RowIndex).Cells("SanadID").Value.ToString) = 0 Then
            Exit Sub
        End If
        If e.RowIndex > 0 Then
            ' Balance = previous balance + Bed - Bes; e.g. 1500 above with Bed 200 and Bes 0 gives
            ' 1700. Commas are stripped because Val stops at the first one, so "1,500" would read
            ' as 1.
            dgv.Rows(e.RowIndex).Cells("Mandeh").Value = Val(dgv.Rows(e.RowIndex - 1).Cells("Mandeh").Value.ToString.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", "")) - Val(dgv.Rows(e.RowIndex).Cells("Bes").Value.ToString.Replace(",", ""))
        Else
            ' Row 0 is the opening row, whose Mandeh cell is inserted blank, so its balance is
            ' just Bed - Bes: a prior debit of 1500 gives 1500, a prior credit of 800 gives -800.
            dgv.Rows(e.RowIndex).Cells("Mandeh").Value = Val(dgv.Rows(e.RowIndex).Cells("Mandeh").Value.ToString.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", "")) - Val(dgv.Rows(e.RowIndex).Cells("Bes").Value.ToString.Replace(",", ""))
        End If
        ' txtSum shows the absolute balance of the last row added, which after the loop is the
        ' final balance.
        dgv.Rows(e.RowIndex).Cells("MandehP").Value = Math.Abs(Val(dgv.Rows(e.RowIndex).Cells("Mandeh").Value.ToString.Replace(",", "")))
        txtSum.Text = dgv.Rows(e.RowIndex).Cells("MandehP").Value.ToString.Replace(",", "")
        ' These totals include the opening row's amounts; btnRefresh_Click subtracts them after
        ' the loop.
        txtBed.Text = Val(txtBed.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bed").Value.ToString.Replace(",", ""))
        txtBes.Text = Val(txtBes.Text.Replace(",", "")) + Val(dgv.Rows(e.RowIndex).Cells("Bes").Value.ToString.Replace(",", ""))
        ' A positive balance gets the debit-side marker and label; zero and negative balances get
        ' the credit-side ones, and the label follows the last row added.
        If Val(dgv.Rows(e.RowIndex).Cells("Mandeh").Value.ToString.Replace(",", "")) > 0 Then
            dgv.Rows(e.RowIndex).Cells("State").Value = "بد"
            lblSum.Text = "کل بدهی شما:"
        Else
            dgv.Rows(e.RowIndex).Cells("State").Value = "بس"
            lblSum.Text = "کل طلب شما:"
        End If
    End Sub
    ''' <summary>
    ''' Sorting reorders rows but does not recompute Mandeh; only Radif is rerun on the grid.
    ''' </summary>
    Private Sub dgvPHistory_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Sorted
        Radif(sender, False)
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With no person selected (cboPName_Leave clears unmatched text), nothing is queried.
        If cboPName.SelectedValue Is Nothing Then
            cboPName.Focus()
            Exit Sub
        End If

        Text = "دفتر تفصيلي اشخاص - " & cboPName.Text
        ' Rows.Find works on Code, the primary key set in FillcboPName. The person's ID then lives
        ' in the form's Tag, where both queries and printing read it.
        Tag = ds.Tables("PName").Rows.Find(cboPName.SelectedValue)("ID")
        If Not CheckDate(mskFDate) Then
            Exit Sub
        End If
        If Not CheckDate(mskTDate) Then
            Exit Sub
        End If
        ' Opening balance: the sum of this person's Credit amounts on documents dated before the
        ' From date. The left join lets the lock filter below apply to invoice-backed documents,
        ' while documents without an invoice still pass through isnull(...,1).
        cmd = New SqlCommand("select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID left join InVoice on Sanad.ID=InVoice.SanadID where IDate<@FDate and Credit.PID=@PID", cnnAccounting)
        cmd.Parameters.AddWithValue("@FDate", mskFDate.SelectedDate)
        cmd.Parameters.AddWithValue("@PID", Tag)

        ' History rows in the range, both ends inclusive, excluding DID -9. For DID other than
        ' -100 it takes this person's rows with no credit link, plus credit-linked rows of other
        ' persons on documents that have a Credit row for this person. For DID -100 it takes only
        ' this person's credit-linked rows.
        SQL = String.Format("select * from vewSHistory where DID <> - 9 AND ((DID<>-100 and ((IsNull(CrID,0)<1 AND PPID={0}) OR (IsNull(CrID,0)>0 AND PPID<>{0} AND SanadID IN(select SanadID from Credit where PID={0})))) OR (DID=-100 and IsNull(CrID,0)>0 AND PPID={0})) and IDate>='{1}'and IDate<='{2}'", Tag, mskFDate.SelectedDate, mskTDate.SelectedDate)

        ' With chkTemp clear, rows of unlocked invoices are dropped from both queries alike, so
        ' the opening balance and the period rows agree.
        If Not chkTemp.Checked Then
            cmd.CommandText += " and isnull(InVoice.Lock,1)=1"
            SQL &= " and isnull(IVLock,1)=1"
        End If

        ' Keeps rows of one document together in date order, which the summary grouping and the
        ' row banding in btnRefresh_Click depend on.
        SQL &= " ORDER BY IDate, SanadID, Amount"

        SetRegistryValue(Name, chkDetails.Name, chkDetails.Checked, Microsoft.Win32.RegistryValueKind.String)
        ' The due-date removal button is offered only in summary mode, where due dates appear in
        ' the description.
        btnRDate.Visible = Not chkDetails.Checked
        ' The range text kept in dgv.Tag goes into the log entry and the printed filter line.
        dgv.Tag = "از " & mskFDate.SelectedDate & " تا " & mskTDate.SelectedDate
        btnRefresh_Click(sender, New EventArgs)
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim Str1 As String = ""
        Dim Str2 As String = ""
        Dim Amount As Double = 0
        Dim MandehP As Double = 0
        Dim FirstRow As Boolean = True
        Dim Sum As Object

        If cmd Is Nothing Then
            Exit Sub
        End If
        Sum = cmd.ExecuteScalar
        ' ExecuteScalar gives DBNull when no rows match, which is treated as 0.
        If IsNothing(Sum) OrElse IsDBNull(Sum) Then
            Sum = 0
        End If
        ' The sum is negated so a positive prior total becomes a debit: 1500 gives Sum -1500,
        ' MandehP -1500, Bed 1500 and Bes 0, while -800 gives Sum 800, Bed 0 and Bes 800.
        Sum = Math.Round(Sum) * -1
        If Sum < 0 Then
            Str1 = "بدهی شما ازقبل "
        Else
            Str1 = "طلب شما از قبل "
        End If
        MandehP = Sum
        If Sum < 0 Then
            Amount = Math.Abs(Sum)
            Sum = 0
        End If
        ' The totals must be cleared before any row is inserted, because RowsAdded adds into them.
        txtBed.Clear()
        txtBes.Clear()
        dgv.Rows.Clear()
        ' The column order is RadifNo, Amount, SanadID, IDate, Comment, Bed, Bes, State, MandehP,
        ' Mandeh, so the local Amount and Sum land in Bed and Bes. RowsAdded fires here and starts
        ' the running balance.
        ' Rows go in with Insert at the end rather than Add: Mono raises RowsAdded before Add has set
        ' the values, and the RowsAdded handlers read them.
        dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, MandehP, "", "", Str1, Amount, Sum, "", 0, "")

        ' The opening row starts the colour banding that alternates by document.
        dgv.Rows(0).DefaultCellStyle.BackColor = Color.LightBlue
        ' If the history fails to load, the grid keeps only the opening row.
        If Not LoadData(SQL, "PHistory", ds, cnnAccounting, True) Then
            Exit Sub
        End If
        MouseWait()
        For Each Row As DataRow In ds.Tables("PHistory").Rows
            Str1 = ""
            Str2 = ""
            ' Opening-document rows (DID -100) take the sign the other way round from all others.
            ' Amount -250 on a normal row gives Bed 250 and Bes 0, but on a DID -100 row it gives
            ' Bed 0 and Bes 250.
            If Row("DID") = -100 Then
                If Row("Amount") < 0 Then
                    Sum = Math.Round(Math.Abs(Row("Amount")))
                    Amount = 0
                Else
                    Amount = Math.Round(Row("Amount"))
                    Sum = 0
                End If
            Else
                If Row("Amount") < 0 Then
                    Amount = Math.Round(Math.Abs(Row("Amount")))
                    Sum = 0
                Else
                    Sum = Math.Round(Row("Amount"))
                    Amount = 0
                End If
            End If
            Str2 = ""
            ' For a positive DID the loop ends on the first Babat row: it takes that row's Babat
            ' text if the DID matches, otherwise the generic label. Zero and negative DIDs are
            ' searched through the whole table, and Str2 stays empty if none matches.
            For Each owRow As DataRow In dsAccounting.Tables("Babat").Rows
                If Row("DID") = owRow("DID") Then
                    Str2 = owRow("Babat")
                    Exit For
                ElseIf Row("DID") > 0 Then
                    Str2 = "هزینه/درآمد"
                    Exit For
                End If
            Next
            ' The checks below run in this order and each match overwrites Str1, so a later match
            ' wins; the DID -100 check at the end overrides all of them.
            If Not IsDBNull(Row("CHID")) AndAlso Row("CHID") > 0 Then
                If Row("Amount") < 0 Then
                    Str1 = "پرداخت نقدی(بابت "
                Else
                    Str1 = "دریافت نقدی(بابت "
                End If
                Str1 &= Str2 & ")"
            End If
            ' Outgoing bank rows with State 0 read as a cheque with its due date, and other
            ' outgoing ones as a bank document. Incoming ones read as a returned paid cheque when
            ' PayOriginalChequeID is positive, otherwise as a deposit slip.
            If Not IsDBNull(Row("BHID")) AndAlso Row("BHID") > 0 Then
                If Row("Amount") < 0 Then
                    If Row("State") = 0 Then
                        Str1 = "پرداخت چک شماره " & Row("SerialNo") & " بانک " & Row("BName") & " (بابت " & Str2 & " ) سررسید " & Row("RDate")
                    Else
                        Str1 = "پرداخت سند بانکی شماره " & Row("SerialNo") & " بانک " & Row("BName") & " (بابت " & Str2 & " )"
                    End If
                Else
                    If Row("PayOriginalChequeID") > 0 Then
                        Str1 = "مرجوع چک پرداختی شماره " & Row("SerialNo") & " بانک " & Row("BName")
                    Else
                        Str1 = "فیش واریز به حساب شماره " & Row("SerialNo") & " بانک " & Row("BName") & " (بابت " & Str2 & ")"
                    End If
                End If
            End If
            ' Received cheque rows read as a returned spent cheque when RecOriginalChequeID is
            ' present and at least 1, otherwise as a received cheque.
            If Not IsDBNull(Row("RRCID")) AndAlso Row("RRCID") > 0 Then
                If IsDBNull(Row("RecOriginalChequeID")) OrElse Row("RecOriginalChequeID") < 1 Then
                    Str1 = "دریافت چک شماره " & Row("RCSerialNo") & " بانک " & Row("RCBName") & " (بابت " & Str2 & " ) سررسید " & Row("RCRDate")
                Else
                    Str1 = "مرجوع چک خرجی شماره " & Row("RCSerialNo") & " بانک " & Row("RCBName") & " (بابت " & Str2 & " ) سررسید " & Row("RCRDate")
                End If
            End If

            ' Cheque details are read from RCheque by the row's RCID, with one query per such row.
            If Not IsDBNull(Row("ORCID")) AndAlso Row("ORCID") > 0 Then
                Dim cmd As New SqlCommand("select SerialNo,BName,RDate from RCheque where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", Row("RCID"))
                Dim rdr As SqlDataReader
                rdr = cmd.ExecuteReader
                rdr.Read()
                Str1 = "خرج چک شماره " & rdr("SerialNo") & " بانک " & rdr("BName") & " (بابت " & Str2 & " ) سررسید " & rdr("RDate")
                rdr.Close()
                cmd.Dispose()
            End If

            ' The counterparty's name is fetched per row and written into the row's PName before
            ' use. A positive amount reads as a credit payment to them; otherwise it reads as a
            ' credit receipt from them.
            If Not IsDBNull(Row("CrID")) AndAlso Row("CrID") > 0 Then
                Dim cmd As New SqlCommand("select PName from Persons where ID=@ID", cnnAccounting)
                cmd.Parameters.AddWithValue("@ID", Row("PID"))
                Row("PName") = cmd.ExecuteScalar
                cmd.Dispose()
                If Row("Amount") > 0 Then
                    Str1 = "پرداخت اعتباری به " & Row("PName") & "(بابت "
                Else
                    Str1 = "دریافت اعتباری از " & Row("PName") & "(بابت "
                End If
                Str1 &= Str2 & ")"
            End If
            If Not IsDBNull(Row("DcID")) AndAlso Row("DcID") > 0 Then
                Str1 = "تخفیف (بابت " & Str2 & ")"
            End If
            ' Builds the invoice line text: Str2, the absolute quantity, unit and goods name, then
            ' the non-empty Prop1 to Prop6 joined by "/". With only Prop1 "A" and Prop2 "B" set,
            ' the tail is "A/B/" and the trailing "/" is cut; with none set, only the trailing
            ' space is cut.
            If Not IsDBNull(Row("IVID")) AndAlso Row("IVID") > 0 Then
                Str1 = Str2 & " " & Format(Math.Abs(Row("Tedad")), "###,0.####") & " " & Row("RUnit") & " " & Row("GName")
                Str1 &= " "
                If Row("Prop1").ToString <> "" Then
                    Str1 &= Row("Prop1").ToString & "/"
                End If
                If Row("Prop2").ToString <> "" Then
                    Str1 &= Row("Prop2").ToString & "/"
                End If
                If Row("Prop3").ToString <> "" Then
                    Str1 &= Row("Prop3").ToString & "/"
                End If
                If Row("Prop4").ToString <> "" Then
                    Str1 &= Row("Prop4").ToString & "/"
                End If
                If Row("Prop5").ToString <> "" Then
                    Str1 &= Row("Prop5").ToString & "/"
                End If
                If Row("Prop6").ToString <> "" Then
                    Str1 &= Row("Prop6").ToString
                End If
                If Str1.EndsWith("/") Then
                    Str1 = Str1.Substring(0, Str1.Length - 1)
                End If
                If Str1.EndsWith(" ") Then
                    Str1 = Str1.Substring(0, Str1.Length - 1)
                Else
                End If
                ' The unit price is the rounded absolute Amount/Tedad: Amount -1200 with Tedad 3
                ' gives 400.
                Str1 += " فاکتور " & Row("Code") & " قیمت واحد " & Format(Math.Round(Math.Abs(Row("Amount") / Row("Tedad"))), "###,0.####")
                ' Summary mode replaces the line text with the invoice code and its document's
                ' active due dates. It also swaps in the total of all invoice rows of that
                ' document, so the single row kept for the invoice carries the whole amount.
                If Not chkDetails.Checked Then
                    Str1 = Str2 & " فاکتور " & Row("Code")
                    ' Reloads the shared Credit table for each invoice row in summary mode.
                    If Not LoadData("select RDate from Credit where Active=1 and SanadID=" & Row("SanadID").ToString, "Credit", ds, cnnAccounting, True) Then
                        Exit Sub
                    End If
                    If ds.Tables("Credit").Rows.Count > 0 Then
                        Str1 &= " [سررسيد "
                        For Each owRow As DataRow In ds.Tables("Credit").Rows
                            Str1 += owRow("RDate") + " "
                        Next
                        Str1 &= "]"
                    End If
                    Dim objSum As New SqlCommand("select sum(Amount) from vewSHistory where IVID is not null and SanadID=@SanadID", cnnAccounting)
                    objSum.Parameters.AddWithValue("@SanadID", Row("SanadID"))
                    Row("Amount") = objSum.ExecuteScalar
                    objSum.Dispose()
                    ' Bed and Bes are redone from the invoice total using the normal sign rule.
                    If Row("Amount") < 0 Then
                        Amount = Math.Round(Math.Abs(Row("Amount")))
                        Sum = 0
                    Else
                        Sum = Math.Round(Row("Amount"))
                        Amount = 0
                    End If
                End If
            End If
            If Not IsDBNull(Row("HID")) AndAlso Row("HID") > 0 Then
                Str1 = "هزینه/درآمد - " & Row("HName")
            End If
            If Not IsDBNull(Row("MID")) AndAlso Row("MID") > 0 Then
                If Row("Amount") > 0 Then
                    Str1 = "كاهش سرمایه"
                Else
                    Str1 = "افزايش سرمایه"
                End If
            End If
            If Not IsDBNull(Row("FrID")) AndAlso Row("FrID") > 0 Then
                Str1 = "اموال - " & Row("FrName")
            End If
            ' Opening-document rows always get the fixed opening text, whatever matched above.
            If Row("DID") = -100 Then
                Str1 = "سند افتتاحیه "
            End If
            ' FirstRow turns True again for a new document or a non-invoice row. In summary mode
            ' it goes False after an invoice row, so document 57 with three invoice lines is
            ' inserted once, carrying the total, and the other two lines are skipped. In details
            ' mode it never goes False, and every row is inserted.
            If (dgv.RowCount > 1 AndAlso dgv.Rows(dgv.RowCount - 1).Cells("SanadID").Value <> Row("SanadID")) OrElse IsDBNull(Row("IVID")) Then
                FirstRow = True
            End If
            If FirstRow Then
                ' Rows without a quantity take Description; invoice rows take IVHDescription in
                ' details mode and Description in summary mode. Opening-document rows with a zero
                ' amount are never inserted.
                If IsDBNull(Row("Tedad")) Then
                    If Not (Row("DID") = -100 AndAlso Val(Row("Amount").ToString) = 0) Then
                        ' The columns after Mandeh hold Description, DID and IVID. A null IVID is
                        ' stored as 0, which the double-click and due-date handlers test.
                        dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, Math.Round(Row("Amount")), Row("SanadID").ToString, Row("IDate"), Str1, Amount, Sum, "", 0, 0, Row("Description").ToString, Row("DID"), Val(Row("IVID").ToString))
                    End If
                Else
                    Dim DRow = String.Empty
                    If chkDetails.Checked Then
                        DRow = Row("IVHDescription").ToString
                    Else
                        DRow = Row("Description").ToString
                    End If
                    If Not (Row("DID") = -100 AndAlso Val(Row("Amount").ToString) = 0) Then
                        dgv.Rows.Insert(dgv.RowCount, dgv.RowCount + 1, Math.Round(Row("Amount")), Row("SanadID").ToString, Row("IDate"), Str1, Amount, Sum, "", 0, 0, DRow, Row("DID"), Val(Row("IVID").ToString))
                    End If
                End If
            End If
            If Not chkDetails.Checked AndAlso IsDBNull(Row("IVID")) = False Then
                FirstRow = False
            End If
            ' A row from the same document as the row above takes its colour; a new document
            ' switches between LightBlue and no colour.
            If dgv.RowCount > 1 Then
                If dgv.Rows(dgv.RowCount - 1).Cells("SanadID").Value = dgv.Rows(dgv.RowCount - 2).Cells("SanadID").Value Then
                    dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.BackColor = dgv.Rows(dgv.RowCount - 2).DefaultCellStyle.BackColor
                Else
                    If dgv.Rows(dgv.RowCount - 2).DefaultCellStyle.BackColor = Color.LightBlue Then
                        dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.BackColor = Color.Empty
                    Else
                        dgv.Rows(dgv.RowCount - 1).DefaultCellStyle.BackColor = Color.LightBlue
                    End If
                End If
            End If
        Next
        ' Adds the separator and period-total rows. RowsAdded skips their balance because their
        ' SanadID reads as 0.
        dgv.Rows.Insert(dgv.RowCount, "----", "----", "----", "----", "----------", "----", "----", "----", "----", "----", "----")
        ' The Insert arguments are evaluated after the separator is in, so RowCount - 2 is the
        ' last ledger row, whose State and final balance are copied. The Bed and Bes totals here
        ' still include the opening row.
        dgv.Rows.Insert(dgv.RowCount, "", 0.0, "", "", "گردش دوره", Val(txtBed.Text.Replace(",", "")), Val(txtBes.Text.Replace(",", "")), dgv.Rows(dgv.RowCount - 2).Cells("State").Value, dgv.Rows(dgv.RowCount - 2).Cells("MandehP").Value, "")
        MouseUnWait()
        ' The text boxes then drop the opening row and show only the range's turnover. Opening Bed
        ' 1500 with rows of 200 and 300 leaves the total row at 2000 and txtBed at 500.
        txtBed.Text = Val(txtBed.Text.Replace(",", "")) - Val(dgv.Rows(0).Cells("Bed").Value.ToString.Replace(",", ""))
        txtBes.Text = Val(txtBes.Text.Replace(",", "")) - Val(dgv.Rows(0).Cells("Bes").Value.ToString.Replace(",", ""))
        InsertToLog("مشاهده ی گزارش " + Text + " " + dgv.Tag, 23)
        ' Hides the filter panel, which re-enables the toolbar and bottom panel.
        btnCancel.PerformClick()
    End Sub

    Private Sub mskFDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskTDate_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Sel(sender)
    End Sub
    Private Sub mskFDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles mskFDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub mskTDate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles mskTDate.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllRows.Click, mnuSelectedRows.Click
        Dim ID As Object = Nothing
        ' The person's Caption, looked up by the ID in the form's Tag, prefixes the printed name;
        ' it is blank if missing.
        Using CaptionCmd As New SqlCommand
            CaptionCmd.CommandText = "select Caption from Persons where ID=@ID"
            CaptionCmd.Parameters.AddWithValue("@ID", Tag)
            CaptionCmd.Connection = cnnAccounting
            ID = CaptionCmd.ExecuteScalar
        End Using
        If IsNothing(ID) OrElse IsDBNull(ID) Then
            ID = String.Empty
        End If
        ' Creates the pht table from name|type column specs. All amounts are reformatted with
        ' grouping, and separator and total rows get SanadID 0 through Val.
        PrintTable(ds, "pht", {"SanadID|Int64", "IDate|String", "Comment|String", "Bed|String", "Bes|String", "State|String", "MandehP|String", "Description|String"})
        ' mnuAllRows prints every visible row; the other menu item prints only rows that are both
        ' visible and selected.
        If sender Is mnuAllRows Then
            For Each dgvRow As DataGridViewRow In dgv.Rows
                If dgvRow.Visible Then
                    ds.Tables("pht").Rows.Add(Val(dgvRow.Cells("SanadID").Value.ToString.Replace(",", "")), dgvRow.Cells("IDate").Value, dgvRow.Cells("Comment").Value, Format(Val(dgvRow.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(dgvRow.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"), dgvRow.Cells("State").Value, Format(Val(dgvRow.Cells("MandehP").Value.ToString.Replace(",", "")), "###,0.####"), dgvRow.Cells("Description").Value)
                End If
            Next
        Else
            For Each dgvRow As DataGridViewRow In dgv.Rows
                If dgvRow.Visible AndAlso dgvRow.Selected Then
                    ds.Tables("pht").Rows.Add(Val(dgvRow.Cells("SanadID").Value.ToString.Replace(",", "")), dgvRow.Cells("IDate").Value, dgvRow.Cells("Comment").Value, Format(Val(dgvRow.Cells("Bed").Value.ToString.Replace(",", "")), "###,0.####"), Format(Val(dgvRow.Cells("Bes").Value.ToString.Replace(",", "")), "###,0.####"), dgvRow.Cells("State").Value, Format(Val(dgvRow.Cells("MandehP").Value.ToString.Replace(",", "")), "###,0.####"), dgvRow.Cells("Description").Value)
                End If
            Next
        End If
        ' The report folder is the attached database file's directory with its last five
        ' characters cut off and \Reports appended.
        Dim cnsb As SqlConnectionStringBuilder = New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim pth As String = Path.GetDirectoryName(cnsb.AttachDBFilename)

        pth = pth.Substring(0, pth.Length - 5)
        ' Report parameters go as one &-joined string of key=value pairs, including the balance
        ' and its label from the last refresh.
        frmCReporting.Reporting(pth & "\Reports", "pht", ds.Tables("pht"), "IDate=" + frmMain.lblNow.Text + "&PName=" + ID + " " + Text + "&Filter=" + dgv.Tag + "&Sum=" + txtSum.Text + "&Title=" + lblSum.Text, New DataTable() {})
        InsertToLog("چاپ گزارش " + Text + " " + dgv.Tag, 23)
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gbxFilter.Visible = False
    End Sub

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        gbxFilter.Visible = True
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        frmSearch.MeIni(Me, dgv)
    End Sub

    Private Sub gbxFilter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbxFilter.VisibleChanged
        ' While the filter panel is open, the toolbar and bottom panel are disabled and Escape
        ' maps to its cancel button; otherwise Escape closes the form.
        pnlBottom.Enabled = Not gbxFilter.Visible
        tls.Enabled = Not gbxFilter.Visible
        If gbxFilter.Visible Then
            CancelButton = btnCancel
        Else
            CancelButton = btnClose
        End If
    End Sub

    Private Sub txtSum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSum.TextChanged
        FormatCur(sender, False, True)
    End Sub

    Private Sub chkDetails_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles chkDetails.KeyPress, chkTemp.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDoubleClick
        ' Only rows with an invoice ID open anything, and the first selected row is the one used.
        If dgv.SelectedRows(0).Cells("IVID").Value < 1 Then
            Exit Sub
        End If
        ' Unless the character at position 10 of strV (padded with zeros to 20) is 1, an invoice
        ' form already in IVCollection under this DID is brought forward instead of opened again.
        ' The loop is 1-based and matches the same tags that are set on a new form below.
        If strV.PadRight(20, "0").Substring(9, 1) <> 1 AndAlso IVCollection.Contains(dgv.SelectedRows(0).Cells("DID").Value) Then
            For I = 1 To IVCollection.Count
                If IVCollection.Item(I).pnlBottom.Tag = 1 AndAlso
                    IVCollection.Item(I).pnlTop.Tag = dgv.SelectedRows(0).Cells("DID").Value Then
                    MsgBox("فاکتور " & IVCollection.Item(I).Text & " از قبل باز بوده است", vbInformation, "نرم افزار نمونه")
                    IVCollection.Item(I).BringToFront()
                    Exit For
                End If
            Next
        Else
            ' Opens a new invoice form in update mode, tagged with the DID minus any "P" and with
            ' bottom tag 1, so the check above can find it later.
            Dim F As New frmInVoiceFF
            F.pnlTop.Tag = dgv.SelectedRows(0).Cells("DID").Value.ToString.Replace("P", "")
            F.pnlBottom.Tag = 1
            F.Tag = "Update"
            F.MeIni(dgv.SelectedRows(0).Cells("IVID").Value, 0)
        End If
    End Sub

    Private Sub btnRDate_Click(sender As Object, e As EventArgs) Handles btnRDate.Click
        ' Removes due dates only for invoice rows. Every Credit row of the selected document is
        ' set inactive, so those dates drop out of summary mode on the next refresh; the grid is
        ' not redrawn here.
        If dgv.SelectedRows(0).Cells("IVID").Value < 1 Then
            Exit Sub
        End If
        Using UpdateCmd As New SqlClient.SqlCommand
            UpdateCmd.CommandText = "Update Credit set Active=0 where SanadID=@SanadID"
            UpdateCmd.Parameters.AddWithValue("@SanadID", dgv.SelectedRows(0).Cells("SanadID").Value)
            UpdateCmd.Connection = cnnAccounting
            Try
                UpdateCmd.ExecuteNonQuery()
                MsgBox("سررسيد حذف گرديد", MsgBoxStyle.Information, "نرم افزار نمونه")
            Catch SQLExp As SqlClient.SqlException
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "اطلاعات ثبت نشد" & vbCrLf & SQLExp.Message, MsgBoxStyle.Critical, SQLExp.Number)
            End Try
        End Using
    End Sub

    Private Sub cboPName_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cboPName.Enter
        Sel(sender)
    End Sub

    Private Sub cboPName_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cboPName.Leave
        ' Unmatched text is cleared on leaving, so btnOK_Click sees no selection.
        sender.Text = sender.Text.Trim
        If IsNothing(cboPName.SelectedValue) Then
            sender.Text = String.Empty
        End If
    End Sub

    Private Sub cboPName_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPName.PreviewKeyDown
        ' Typing opens the list so the filtered matches are visible.
        If IsTypingKey(e.KeyCode) Then
            sender.DroppedDown = True
        End If
    End Sub

    Private Sub cboPName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPName.KeyDown
        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If
        ' The Enter's key press would clear the selection in Mono's combo, so it is dropped.
        e.SuppressKeyPress = True
        ' Enter on typed digits with no match picks a person by Code. The full list is restored if
        ' a filter is active, and the code is selected only if it parses as Long, since IsNumeric
        ' also accepts forms like "1.5". If no person has that code, the typed text is put back;
        ' focus moves on either way.
        If Not String.IsNullOrWhiteSpace(sender.Text) Then
            cboPName.Text = cboPName.Text.Trim
            If cboPName.SelectedValue Is Nothing AndAlso IsNumeric(cboPName.Text) Then
                Dim PCode = cboPName.Text
                If cboPName.DataSource IsNot ds.Tables("PName") Then
                    RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
                End If
                If Long.TryParse(PCode, Nothing) Then cboPName.SelectedValue = CLng(PCode)
                If cboPName.SelectedValue Is Nothing Then
                    cboPName.Text = PCode
                End If
            End If
        End If
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboPName_TextUpdate(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs only once the combo has been bound. The list is narrowed to names containing the
        ' typed text, escaped for LIKE, so "ali" matches any name with "ali" anywhere in it. With
        ' no match the current list is kept, or the full list restored if a filtered one was
        ' showing; blank text restores the full list.
        If String.IsNullOrWhiteSpace(cboPName.ValueMember) Then
            Exit Sub
        End If
        Dim Str As String = cboPName.Text
        If Not String.IsNullOrWhiteSpace(Str) Then
            Dim DV As New System.Data.DataView(ds.Tables("PName"))
            DV.RowFilter = $"PName LIKE '%{EscapeLike(Str)}%'"
            If DV.Count > 0 Then
                RefreshDataSource(cboPName, DV, "PName", "Code", True)
            ElseIf cboPName.DataSource IsNot ds.Tables("PName") Then
                RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
            End If
        Else
            RefreshDataSource(cboPName, ds.Tables("PName"), "PName", "Code", True)
        End If
        ' Rebinding resets the text, so the typed text is put back and the caret moved to its end.
        cboPName.Text = Str
        cboPName.SelectionStart = cboPName.Text.Length
    End Sub

    Private Function FillcboPName(p1 As Object) As Boolean
        ' Loads every person sorted by name. Code becomes the primary key so btnOK_Click can
        ' Rows.Find the combo's selected value, and the ID column supplies the person ID for the
        ' queries.
        If Not LoadData("select PName,Code,ID from Persons order by PName", "PName", ds, cnnAccounting, True) Then
            Return False
        End If
        ds.Tables("PName").PrimaryKey = {ds.Tables("PName").Columns("Code")}
        RefreshDataSource(Me.cboPName, ds.Tables("PName"), "PName", "Code", True)
        Return True
    End Function

    Private Sub txtBed_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBed.TextChanged
        FormatCur(sender, False, False)
    End Sub

    Private Sub txtBes_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBes.TextChanged
        FormatCur(sender, False, False)
    End Sub

End Class
