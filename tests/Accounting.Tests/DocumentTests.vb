Imports System.Data.SqlClient
Imports Accounting

''' <summary>
''' J81-J90: the opening document, miscellaneous documents (licence-gated: opened behind the
''' check), the document lists, the journal, the ledgers, the balance sheet, the formal profit and
''' loss, the person ledger and the person statement. Each test makes its own person and cash box;
''' a miscellaneous document gets a credit row through frmCredit, as a user adds one.
''' </summary>
<Collection("Program")>
Public Class DocumentTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

    Private Const Unbalanced As String = "مانده سند صفر نیست"
    Private Const Unsaved As String = "سند ثبت نشده است"

    <Fact>
    Public Sub J81_OpeningDocumentAsksWhenUnbalancedAndSavesTheCashBoxInTheLedger()
        Dim u = Unique("J81")
        Dim cid = Ui.Run(Function() stpCash(Enums.TriAction.Insert, MaxCode("Cash", cnnAccounting), "صندوق " & u, ""))
        Ui.OnShown(Of frmFirstD)(Sub(f) Guard(f, Sub()
                                     Dim r = f.dgvCash.Rows.Cast(Of DataGridViewRow)().First(Function(x) CLng(x.Cells("CID").Value) = cid)
                                     Edit(f.dgvCash, r.Index, 3, "4500")
                                     ' Debit without credit: OK asks first; Yes saves it as it stands.
                                     f.btnOK.PerformClick()
                                 End Sub))
        Ui.Run(Sub() ProgramFixture.Main.rmnuFirstD.PerformClick())
        Check()
        Assert.Single(Ui.Messages, Function(m) m.StartsWith("سند تراز نیست"))
        Assert.Equal("-100|4500", Ui.Run(Function() Rows("select s.DID,c.Amount from CHistory c join Sanad s on s.ID=c.SanadID where c.CID=@p0", cid)))
        ' The cash ledger shows the opening amount from the opening date on.
        Dim l = Open(Of frmLedger)(Sub() ProgramFixture.Main.rmnuLCash.PerformClick())
        Try
            Dim shown = Ui.Run(Function()
                                   l.mskFDate.SelectedDate = "1380/01/01"
                                   l.btnOK.PerformClick()
                                   Return GridText(l.dgv)
                               End Function)
            Assert.Contains("4,500", shown)
        Finally
            Close(l)
        End Try
    End Sub

    <Fact>
    Public Sub J82_MiscDocumentAsksWhenUnbalancedAndIsSavedWithItsCreditRow()
        Dim p = NewPerson("J82")
        Assert.False(Ui.Run(Function() ProgramFixture.Main.rmnuSndInsert.Enabled))
        Dim sid As Long
        Ui.OnShown(Of frmDocInsert)(Sub(d) Guard(d, Sub()
                                        d.cboPName.SelectedValue = p.ID
                                        d.txtDescription.Text = p.Name
                                        AddCredit(d, 5000)
                                        sid = CLng(Val(d.txtSanadID.Text))
                                        ' The voucher does not balance: OK asks first; Yes saves it.
                                        d.btnOK.PerformClick()
                                    End Sub))
        Ui.Run(Sub() Accounting.My.MyProject.Forms.frmDocInsert.MeIni(ProgramFixture.Main, 0, ProgramFixture.Main.lblNow.Text, 0, "", "", "Insert", -50, 0))
        Check()
        Assert.Single(Ui.Messages, Function(m) m.StartsWith(Unbalanced))
        Assert.Equal($"-50|{p.Name}|{p.ID}|5000", Ui.Run(Function() Rows("select s.DID,s.Description,c.PID,c.Amount from Sanad s join Credit c on c.SanadID=s.ID where s.ID=@p0", sid)))
        Assert.Equal(1, Ui.Run(Function() CInt(Scalar("select count(*) from SHistory where SanadID=@p0 and CrID>0", sid))))
    End Sub

    <Fact>
    Public Sub ClosingAVoucherWithoutOKAsksAndTakesItsCreditAndChequeRowsAndSanadAway()
        Dim p = NewPerson("CLS")
        ' The demo keeps one bank, so the first one is shared.
        Dim bank = Ui.Run(Function()
                              Dim b = CLng(Val(Scalar("select min(ID) from Bank") & ""))
                              Return If(b > 0, b, stpBank(Enums.TriAction.Insert, MaxCode("Bank", cnnAccounting), "بانک " & p.Name, "1", "جاری", ""))
                          End Function)
        Dim sid As Long, rows As String = ""
        Ui.OnShown(Of frmDocInsert)(Sub(d) Guard(d, Sub()
                                                        d.cboPName.SelectedValue = p.ID
                                                        AddCredit(d, 700)
                                                        sid = CLng(Val(d.txtSanadID.Text))
                                                        ' A new paid cheque for the remainder, written under the voucher.
                                                        Ui.OnShown(Of frmBHOut)(Sub(c) Guard(c, Sub()
                                                                                                    c.cboBName.SelectedValue = bank
                                                                                                    c.txtSerialNo.Text = "CLS-1"
                                                                                                    c.btnOK.PerformClick()
                                                                                                End Sub))
                                                        d.mnuBHOut.PerformClick()
                                                        rows = $"{d.dgv.Rows.Count} {d.txtMandeh.Text}"
                                                        ' Cancel asks first; Yes closes it and puts the database back.
                                                        d.btnClose.PerformClick()
                                                    End Sub))
        Ui.Run(Sub() Accounting.My.MyProject.Forms.frmDocInsert.MeIni(ProgramFixture.Main, 0, ProgramFixture.Main.lblNow.Text, 0, "", "", "Insert", -50, 0))
        Check()
        Assert.True(sid > 0)
        ' The credit row and the cheque (700 paid) balanced the voucher.
        Assert.Equal("2 0", rows)
        Assert.Equal(0, Ui.Run(Function() CInt(Scalar("select count(*) from Credit where PID=@p0", p.ID))))
        Assert.Equal(0, Ui.Run(Function() CInt(Scalar("select count(*) from BHistory where BID=@p0 and SerialNo='CLS-1'", bank))))
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith(Unsaved))
        Assert.Equal(0, Ui.Run(Function() CInt(Scalar("select count(*) from Sanad where ID=@p0", sid))))
    End Sub

    <Fact>
    Public Sub J82_DueDateAveragingFromAVoucherSumsItsCheques()
        Ui.OnShown(Of frmDocInsert)(Sub(d) Guard(d, Sub()
                                                        Ui.OnShown(Of frmRasGiri)(Sub(r) Guard(r, Sub()
                                                                                                      ' A zero amount is refused; then two cheques.
                                                                                                      r.btnAdd.Focus()
                                                                                                      For Each a In {"1000", "3000"}
                                                                                                          r.txtAmount.Focus()
                                                                                                          r.txtAmount.Text = a
                                                                                                          r.btnAdd.Focus()
                                                                                                      Next
                                                                                                      r.btnOK.PerformClick()
                                                                                                      r.Close()
                                                                                                  End Sub))
                                                        d.mnuRasGiri.PerformClick()
                                                        d.btnClose.PerformClick()
                                                    End Sub))
        Ui.Run(Sub() Accounting.My.MyProject.Forms.frmDocInsert.MeIni(ProgramFixture.Main, 0, ProgramFixture.Main.lblNow.Text, 0, "", "", "Insert", -50, 0))
        Check()
        Assert.Contains("مبلغ وارد نشده است", Ui.Messages)
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("چک به مبلغ") AndAlso m.Contains("4,000"))
    End Sub

    <Fact>
    Public Sub J83_J84_J85_DocumentListsAndJournalShowTheVoucherAndReopenIt()
        Dim p = NewPerson("J83")
        Dim sid = SavedVoucher(p, 1200)
        ' Miscellaneous documents list: the filter's OK loads today's; a double click reopens it.
        Dim m = Open(Of frmDocsM)(Sub() ProgramFixture.Main.rmnuDocs.PerformClick())
        Dim rows As Integer = -1
        Try
            Ui.Run(Sub() m.btnOK.PerformClick())
            Dim idx = Ui.Run(Function() m.dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CLng(Val(Convert.ToString(r.Cells("SanadID").Value).Replace(",", ""))) = sid).Index)
            Ui.OnShown(Of frmDocInsert)(Sub(d) Guard(d, Sub()
                                            rows = d.dgv.Rows.Count
                                            d.DialogResult = DialogResult.OK
                                        End Sub))
            Ui.Run(Sub()
                       m.dgv.ClearSelection() : m.dgv.Rows(idx).Selected = True
                       DoubleClick(m.dgv, idx)
                   End Sub)
            Check()
            Assert.Equal(1, rows)
        Finally
            Close(m)
        End Try
        ' All documents.
        Dim a = Open(Of frmDocs)(Sub() ProgramFixture.Main.rmnuSanad.PerformClick())
        Try
            Assert.Contains(sid.ToString, Ui.Run(Function()
                                                     a.btnOK.PerformClick()
                                                     Return GridText(a.dgv)
                                                 End Function))
        Finally
            Close(a)
        End Try
        ' The journal shows the voucher's person and amount.
        Dim j = Open(Of frmSHistory)(Sub() ProgramFixture.Main.rmnuSHistory.PerformClick())
        Try
            Dim shown = Ui.Run(Function()
                                   j.btnOK.PerformClick()
                                   Return GridText(j.dgv)
                               End Function)
            Assert.Contains(p.Name, shown)
            Assert.Contains("1,200", shown)
        Finally
            Close(j)
        End Try
    End Sub

    <Fact>
    Public Sub J85_JournalWithoutDetailsListsEveryInvoiceVoucher()
        Dim w = World.Make("J85"), day = "1401/03/03"
        ' Two store receipts on a day of their own, then the journal of that day without details.
        For i = 1 To 2
            DatedInvoice(Sub() ProgramFixture.Main.rmnuStoreReceipt.PerformClick(), w, day)
        Next
        Dim ids = Ui.Run(Function() Rows("select ID from Sanad where PID=@p0 order by ID", w.PID))
        Dim j = Open(Of frmSHistory)(Sub() ProgramFixture.Main.rmnuSHistory.PerformClick())
        Try
            Dim shown = Ui.Run(Function()
                                   j.chkDetails.Checked = False
                                   j.mskFDate.SelectedDate = day
                                   j.mskTDate.SelectedDate = day
                                   j.btnOK.PerformClick()
                                   Return String.Join(";", j.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells("SanadID").Value).Replace(",", "")))
                               End Function)
            Assert.Equal(2, ids.Split(";"c).Length)
            Assert.Equal(ids, shown)
        Finally
            Close(j)
        End Try
    End Sub

    <Fact>
    Public Sub J83_ListsNewOpensWhatTheRibbonsItemOpensOnlyWhereTheLicenceTurnsItOn()
        Dim m = Open(Of frmDocsM)(Sub() ProgramFixture.Main.rmnuDocs.PerformClick())
        Dim seen As String = Nothing
        Try
            ' The demo leaves the ribbon's item off: New opens nothing.
            Ui.Run(Sub()
                       m.btnOK.PerformClick()
                       m.btnInsert.PerformClick()
                   End Sub)
            Assert.Null(Opened(Of frmDocInsert)())
            ' With the item on, as licence digit 8 turns it on, New opens a new miscellaneous document.
            Ui.OnShown(Of frmDocInsert)(Sub(d) Guard(d, Sub()
                                                            seen = $"{d.Tag} {d.cboBabat.SelectedValue}"
                                                            d.DialogResult = DialogResult.Cancel
                                                        End Sub))
            Ui.Run(Sub()
                       ProgramFixture.Main.rmnuSndInsert.Enabled = True
                       Try
                           m.btnInsert.PerformClick()
                       Finally
                           ProgramFixture.Main.rmnuSndInsert.Enabled = False
                       End Try
                   End Sub)
            Check()
            Assert.Equal("Insert -50", seen)
        Finally
            Close(m)
        End Try
    End Sub

    <Fact>
    Public Sub J89_J90_PersonLedgerAndStatementShowThePersonsVoucher()
        Dim p = NewPerson("J89"), q = NewPerson("J89")
        SavedVoucher(p, 3300, q)
        Dim d = Open(Of frmPDetails)(Sub() ProgramFixture.Main.rmnuPDetails.PerformClick())
        Try
            Dim shown = Ui.Run(Function()
                                   ' OK without a person does nothing.
                                   d.cboPName.SelectedIndex = -1
                                   d.btnOK.PerformClick()
                                   Dim before = d.dgv.Rows.Count
                                   d.cboPName.SelectedValue = p.Code
                                   d.btnOK.PerformClick()
                                   Return before & "|" & GridText(d.dgv)
                               End Function)
            Assert.StartsWith("0|", shown)
            Assert.True(shown.Contains("3,300") OrElse shown.Contains("|3300 "), shown)
        Finally
            Close(d)
        End Try
        Dim b = Open(Of frmBill)(Sub() ProgramFixture.Main.rmnuBill.PerformClick())
        Try
            Dim title = Ui.Run(Function()
                                   b.cboPName.Text = p.Name
                                   b.btnOK.PerformClick()
                                   Return b.Text
                               End Function)
            Assert.Contains(p.Name, title)
        Finally
            Close(b)
        End Try
    End Sub

    <Fact>
    Public Sub J86_J87_J88_LedgersBalanceSheetAndFormalProfitOpenAndRefuseABadDate()
        For Each item As Action In {Sub() ProgramFixture.Main.rmnuLBank.PerformClick(), Sub() ProgramFixture.Main.rmnuLRCheque.PerformClick(), Sub() ProgramFixture.Main.rmnuLPCheque.PerformClick(), Sub() ProgramFixture.Main.rmnuLHazineh.PerformClick()}
            Dim l = Open(Of frmLedger)(item)
            Try
                Ui.Run(Sub() l.btnOK.PerformClick())
            Finally
                Close(l)
            End Try
        Next
        Dim s = Open(Of frmBSheet)(Sub() ProgramFixture.Main.rmnuBSheet.PerformClick())
        Try
            Assert.True(Ui.Run(Function()
                                   s.btnOK.PerformClick()
                                   Return s.dgv.Rows.Count > 0
                               End Function))
        Finally
            Close(s)
        End Try
        Dim fb = Open(Of frmFormalBenefit)(Sub() ProgramFixture.Main.rmnuFormalBeneit.PerformClick())
        Try
            Ui.Run(Sub()
                       fb.mskFDate.DateTime = Date.MinValue
                       fb.btnOK.PerformClick()
                       fb.mskFDate.SelectedDate = ProgramFixture.Main.lblNow.Text
                       fb.btnOK.PerformClick()
                       Assert.True(fb.dgv.Rows.Count > 0)
                   End Sub)
            Assert.Contains("تاریخ وارد شده صحیح نیست", Ui.Messages)
        Finally
            Close(fb)
        End Try
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("خطایی"))
    End Sub

    <Fact>
    Public Sub J88_FormalProfitShowsALossWhenGoodsAreSoldBelowTheirPurchasePrice()
        Dim w = World.Make("J88"), day = "1401/02/02"
        ' One bought at 1,000 and sold at 600 on a day of their own: a loss of 400.
        DatedInvoice(Sub() ProgramFixture.Main.rmnuInFact.PerformClick(), w, day, w.CID)
        DatedInvoice(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick(), w, day, w.CID, "600")
        Dim fb = Open(Of frmFormalBenefit)(Sub() ProgramFixture.Main.rmnuFormalBeneit.PerformClick())
        Try
            Dim shown = Ui.Run(Function()
                                   fb.mskFDate.SelectedDate = day
                                   fb.mskTDate.SelectedDate = day
                                   fb.btnOK.PerformClick()
                                   Return fb.dgv.Rows.Cast(Of DataGridViewRow)().ToDictionary(Function(r) Convert.ToString(r.Cells("Comment").Value), Function(r) Convert.ToString(r.Cells("Amount").Value))
                               End Function)
            Assert.Equal("-400", shown("سود ناويژه"))
            Assert.Equal("-400", shown("سود ويژه دوره"))
        Finally
            Close(fb)
        End Try
    End Sub

    ' ---------- helpers ----------

    ''' <summary>What went wrong inside a modal form's handler, thrown again by Check.</summary>
    Private Shared Failure As Exception

    ''' <summary>
    ''' Runs a modal form's handler; whatever it throws is kept for Check, and a form the handler
    ''' left open is closed so that the test goes on.
    ''' </summary>
    Private Shared Sub Guard(f As Form, body As Action)
        Try
            body()
        Catch ex As Exception
            Failure = ex
        Finally
            If Not f.IsDisposed AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                If Failure Is Nothing Then Failure = New Exception("left open")
                f.DialogResult = DialogResult.Cancel
            End If
        End Try
    End Sub

    Private Shared Sub Check()
        Dim e = Failure
        Failure = Nothing
        If e IsNot Nothing Then Throw New Exception(e.Message & " / " & String.Join(" / ", Ui.Messages), e)
    End Sub

    Private Class Person
        Public ID, Code As Long
        Public Name As String
    End Class

    Private Shared Function Unique(tag As String) As String
        Return tag & Guid.NewGuid.ToString("N").Substring(0, 6)
    End Function

    Private Shared Function NewPerson(tag As String) As Person
        Return Ui.Run(Function()
                          Dim p As New BOPerson With {.Code = CUInt(MaxCode("Persons", cnnAccounting)), .PName = "شخص " & Unique(tag), .Active = True}
                          Return New Person With {.ID = New DAPerson().Insert(p).Value, .Code = p.Code, .Name = p.PName}
                      End Function)
    End Function

    ''' <summary>
    ''' Adds a credit row through the voucher's credit dialog: a receipt of the amount, or a payment
    ''' when it is negative; for the voucher's person unless another is given.
    ''' </summary>
    Private Shared Sub AddCredit(d As frmDocInsert, amount As Double, Optional other As Person = Nothing)
        Ui.OnShown(Of frmCredit)(Sub(c) Guard(c, Sub()
                                     If other IsNot Nothing Then c.cboPName.SelectedValue = other.Code
                                     c.cboAmaliat.SelectedIndex = If(amount < 0, 1, 0)
                                     c.txtAmount.Text = Math.Abs(amount).ToString
                                     c.btnOK.PerformClick()
                                 End Sub))
        d.mnuCredit.PerformClick()
    End Sub

    ''' <summary>
    ''' A miscellaneous document of the person with a credit row (and, when another person is
    ''' given, the same amount paid to them, which balances it), saved with OK.
    ''' </summary>
    Private Shared Function SavedVoucher(p As Person, amount As Double, Optional other As Person = Nothing) As Long
        Dim sid As Long
        Ui.OnShown(Of frmDocInsert)(Sub(d) Guard(d, Sub()
                                        d.cboPName.SelectedValue = p.ID
                                        d.txtDescription.Text = p.Name
                                        AddCredit(d, amount)
                                        If other IsNot Nothing Then AddCredit(d, -amount, other)
                                        sid = CLng(Val(d.txtSanadID.Text))
                                        d.btnOK.PerformClick()
                                    End Sub))
        Ui.Run(Sub() Accounting.My.MyProject.Forms.frmDocInsert.MeIni(ProgramFixture.Main, 0, ProgramFixture.Main.lblNow.Text, 0, "", "", "Insert", -50, 0))
        Check()
        Ui.Reset()
        Return sid
    End Function

    ''' <summary>
    ''' An invoice from the ribbon item dated iDate: one of the world's first good for its person,
    ''' at the price typed when one is given, saved with the cash button (from the cash box given).
    ''' </summary>
    Private Shared Sub DatedInvoice(item As Action, w As World, iDate As String, Optional cash As Long = 0, Optional price As String = Nothing)
        Dim f = Open(Of frmInVoiceFF)(item)
        Try
            Ui.Run(Sub()
                       f.cboPName.Focus()
                       f.cboPName.SelectedValue = w.PCode
                       f.mskIDate.SelectedDate = iDate
                       f.cboGName.Focus()
                       f.cboGName.SelectedValue = w.G1Code
                       f.txtTedad.Focus()
                       f.txtTedad.Text = "1"
                       If price IsNot Nothing Then
                           f.cboFi.Focus()
                           f.cboFi.Text = price
                       End If
                       f.btnOK.Focus()
                       If cash > 0 Then f.cboCName.SelectedValue = cash
                       f.btnCash.PerformClick()
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    Private Shared Function GridText(g As DataGridView) As String
        Return String.Join(" ", g.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Select(Function(c) Convert.ToString(c.FormattedValue) & "|" & Convert.ToString(c.Value)))
    End Function

    ''' <summary>Edits one cell as a user does: begin edit, the new value, end edit.</summary>
    Private Shared Sub Edit(g As DataGridView, row As Integer, col As Integer, value As String)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        g.CurrentCell = g.Rows(row).Cells(col)
        GetType(DataGridView).GetMethod("OnCellBeginEdit", flags).Invoke(g, {New DataGridViewCellCancelEventArgs(col, row)})
        g.Rows(row).Cells(col).Value = value
        GetType(DataGridView).GetMethod("OnCellEndEdit", flags).Invoke(g, {New DataGridViewCellEventArgs(col, row)})
    End Sub
End Class
