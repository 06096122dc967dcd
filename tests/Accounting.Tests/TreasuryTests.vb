Imports System.Data.SqlClient
Imports Accounting

''' <summary>J64-J72: cash boxes, banks, deposits, transfers and cheques.</summary>
<Collection("Program")>
Public Class TreasuryTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

    ''' <summary>A name no other test run uses.</summary>
    Private Shared Function Unique(prefix As String) As String
        Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    Private Shared ReadOnly Failures As New List(Of Exception)

    ''' <summary>
    ''' As Ui.OnShown, but an exception in the answer closes the dialog (so the test does not hang)
    ''' and is thrown again by Click.
    ''' </summary>
    Private Shared Sub Answer(Of T As Form)(action As Action(Of T))
        Ui.OnShown(Of T)(Sub(f)
                             Try
                                 action(f)
                             Catch ex As Exception
                                 Failures.Add(ex)
                                 f.Close()
                             End Try
                         End Sub)
    End Sub

    ''' <summary>Clicks on the UI thread, then throws what a dialog's answer threw meanwhile.</summary>
    Private Shared Sub Click(item As Object)
        Act(Sub() item.PerformClick())
    End Sub

    Private Shared Sub Act(action As Action)
        Failures.Clear()
        Ui.Run(action)
        If Failures.Count > 0 Then Throw New Exception("dialog: " & Failures(0).ToString, Failures(0))
    End Sub

    ''' <summary>
    ''' Answers a plain dialog the program builds in code (no form class of its own), found by its
    ''' title, as Answer does for a form class. Called on the UI thread (from another answer).
    ''' </summary>
    Private Shared Sub AnswerBox(title As String, action As Action(Of Form))
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Text = title AndAlso x.GetType() Is GetType(Form))
                               If f Is Nothing Then Return
                               t.Stop()
                               t.Dispose()
                               f.BeginInvoke(Sub()
                                                 Try
                                                     action(f)
                                                 Catch ex As Exception
                                                     Failures.Add(ex)
                                                     f.Close()
                                                 End Try
                                             End Sub)
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Fills frmDocInsert's row box (its cash and bank rows): the account, payment or receipt, and
    ''' the amount, then confirms it.
    ''' </summary>
    Private Shared Sub FillRowBox(f As Form, account As Long, pay As Boolean, amount As Double)
        Dim tlp = f.Controls.OfType(Of TableLayoutPanel)().Single()
        Dim combos = tlp.Controls.OfType(Of ComboBox)().ToList()
        combos(0).SelectedIndex = If(pay, 1, 0)
        combos(1).SelectedValue = account
        tlp.Controls.OfType(Of TextBox)().First().Text = amount.ToString()
        tlp.Controls.OfType(Of Button)().First().PerformClick()
    End Sub

    ''' <summary>A Persian date some days from today, as the program writes dates.</summary>
    Private Shared Function PDate(days As Integer) As String
        Dim pc As New Globalization.PersianCalendar
        Dim d = Now.AddDays(days)
        Return pc.GetYear(d).ToString("0000") & "/" & pc.GetMonth(d).ToString("00") & "/" & pc.GetDayOfMonth(d).ToString("00")
    End Function

    Private Shared Function Today() As String
        Return Ui.Run(Function() ProgramFixture.Main.lblNow.Text)
    End Function

    ''' <summary>
    ''' The bank a test works with. The demo allows one bank (stpBank refuses a second), and tests
    ''' share one database: the bank there is, or else one made here, which the test removes again
    ''' (DropBank) so that a later test can still make its own.
    ''' </summary>
    Private Shared Function TheBank(ByRef made As Boolean) As Long
        Dim id = Scalar("select min(ID) from Bank")
        made = IsDBNull(id)
        If Not made Then Return CLng(id)
        Return Ui.Run(Function() stpBank(Enums.TriAction.Insert, 0, Unique("بانک"), "1-2", "جاری", "", "", 0, 0, 0, False))
    End Function

    Private Shared Sub DropBank(id As Long, made As Boolean)
        If made Then Scalar("delete from Bank where ID=@p0", id)
    End Sub

    Private Shared Function NewCash() As Long
        Return Ui.Run(Function() stpCash(Enums.TriAction.Insert, 0, Unique("صندوق"), "", 0, False))
    End Function

    ''' <summary>
    ''' A deposit from the ribbon: frmFInsert for the bank side, then, in the voucher it opens, the
    ''' cash paid in from the cash box. Returns the deposit's Sanad.
    ''' </summary>
    Private Shared Function Deposit(bank As Long, cash As Long, amount As Double, Optional iDate As String = Nothing) As Long
        Dim sanad As Long
        Answer(Of frmFInsert)(Sub(f)
                                  f.cboBName.SelectedValue = bank
                                  f.txtAmount.Text = amount.ToString()
                                  If iDate IsNot Nothing Then f.mskIDate.SelectedDate = iDate
                                  f.btnOK.PerformClick()
                              End Sub)
        Answer(Of frmDocInsert)(Sub(f)
                                    sanad = Val(f.txtSanadID.Text)
                                    AnswerBox(f.mnuCHInsert.Text, Sub(b) FillRowBox(b, cash, True, amount))
                                    f.mnuCHInsert.PerformClick()
                                    f.btnOK.PerformClick()
                                End Sub)
        Click(ProgramFixture.Main.rmnuFInsert)
        Return sanad
    End Function

    ''' <summary>A person made from the ribbon's New person; returns its Code.</summary>
    Private Shared Function NewPerson() As Long
        Dim name = Unique("شخص")
        Answer(Of frmPInsert)(Sub(f)
                                  f.txtPName.Text = name
                                  f.btnOK.PerformClick()
                                  f.btnClose.PerformClick()
                              End Sub)
        Click(ProgramFixture.Main.rmnuPInsert)
        Return CLng(Scalar("select Code from Persons where PName=@p0", name))
    End Function

    ''' <summary>
    ''' A receipt from (or payment to) a person from the ribbon (frmEqInsert), whose voucher
    ''' (frmDocInsert) gets its rows from the given answer and is saved. Returns the Sanad.
    ''' </summary>
    Private Shared Function Settle(code As Long, pay As Boolean, amount As Double, rows As Action(Of frmDocInsert)) As Long
        Dim sanad As Long
        Answer(Of frmEqInsert)(Sub(f)
                                   f.cboPName.SelectedValue = code
                                   f.cboAmaliat.SelectedIndex = If(pay, 1, 0)
                                   f.txtAmount.Text = amount.ToString()
                                   f.btnOK.PerformClick()
                               End Sub)
        Answer(Of frmDocInsert)(Sub(d)
                                    sanad = Val(d.txtSanadID.Text)
                                    rows(d)
                                    d.btnOK.PerformClick()
                                End Sub)
        Click(ProgramFixture.Main.rmnuEqInsert)
        Return sanad
    End Function

    ''' <summary>
    ''' A miscellaneous voucher opened as the transfer items open it (NewTransfer), behind their
    ''' licence check; the answer adds its rows, then it is saved. Returns the Sanad.
    ''' </summary>
    Private Shared Function Transfer(description As String, rows As Action(Of frmDocInsert)) As Long
        Dim sanad As Long
        Answer(Of frmDocInsert)(Sub(d)
                                    rows(d)
                                    sanad = Val(d.txtSanadID.Text)
                                    d.btnOK.PerformClick()
                                End Sub)
        Act(Sub() Accounting.My.MyProject.Forms.frmDocInsert.MeIni(ProgramFixture.Main, 0, ProgramFixture.Main.lblNow.Text, 0, "", description, "Insert", -50, 0))
        Return sanad
    End Function

    ''' <summary>The receipts and payments list from the ribbon, showing the person's.</summary>
    Private Shared Function ReceiptsOf(person As Long) As frmEqulize
        Click(ProgramFixture.Main.rmnuEqulize)
        Dim list = Opened(Of frmEqulize)()
        Ui.Run(Sub()
                   list.cboPName.SelectedValue = person
                   list.btnOK.PerformClick()
               End Sub)
        Return list
    End Function

    ''' <summary>A voucher's cash row (pay out of or take into the box), through its row box.</summary>
    Friend Shared Sub CashRow(d As frmDocInsert, cash As Long, pay As Boolean, amount As Double)
        AnswerBox(d.mnuCHInsert.Text, Sub(b) FillRowBox(b, cash, pay, amount))
        d.mnuCHInsert.PerformClick()
    End Sub

    ''' <summary>A voucher's bank slip received into the bank, through its row box.</summary>
    Private Shared Sub SlipRow(d As frmDocInsert, bank As Long, amount As Double)
        AnswerBox(d.mnuBHIn.Text, Sub(b) FillRowBox(b, bank, False, amount))
        d.mnuBHIn.PerformClick()
    End Sub

    ''' <summary>A voucher's new paid cheque (frmBHOut) drawn on the bank.</summary>
    Private Shared Sub ChequeOutRow(d As frmDocInsert, bank As Long, serial As String, amount As Double, due As String)
        Answer(Of frmBHOut)(Sub(b)
                                b.cboBName.SelectedValue = bank
                                b.txtSerialNo.Text = serial
                                b.txtAmount.Text = amount.ToString()
                                b.mskRDate.SelectedDate = due
                                b.btnOK.PerformClick()
                            End Sub)
        d.mnuBHOut.PerformClick()
    End Sub

    ''' <summary>A voucher's received cheque (frmRCInsert).</summary>
    Private Shared Sub ChequeInRow(d As frmDocInsert, serial As String, amount As Double, due As String)
        Answer(Of frmRCInsert)(Sub(r)
                                   r.txtSerialNo.Text = serial
                                   r.txtAmount.Text = amount.ToString()
                                   r.mskRDate.SelectedDate = due
                                   r.txtBName.Text = "ملی"
                                   r.btnOK.PerformClick()
                               End Sub)
        d.mnuRCInsert.PerformClick()
    End Sub

    ''' <summary>A voucher's credit row (frmCredit) for another person, paid to or received from them.</summary>
    Private Shared Sub CreditRow(d As frmDocInsert, code As Long, pay As Boolean, amount As Double)
        Answer(Of frmCredit)(Sub(c)
                                 c.cboPName.SelectedValue = code
                                 c.cboAmaliat.SelectedIndex = If(pay, 1, 0)
                                 c.txtAmount.Text = amount.ToString()
                                 c.btnOK.PerformClick()
                             End Sub)
        d.mnuCredit.PerformClick()
    End Sub

    ''' <summary>Selects the rows whose column holds one of the values (on the UI thread).</summary>
    Private Shared Sub Pick(g As DataGridView, col As String, ParamArray values() As String)
        g.ClearSelection()
        For Each r As DataGridViewRow In g.Rows
            If values.Contains(Convert.ToString(r.Cells(col).Value)) Then r.Selected = True
        Next
    End Sub

    Private Shared Function GridValues(g As DataGridView, col As String) As List(Of String)
        Return Ui.Run(Function() g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Visible).Select(Function(r) Convert.ToString(r.Cells(col).Value)).ToList())
    End Function

    Private Shared Sub SelectRow(g As DataGridView, col As String, value As String)
        Ui.Run(Sub()
                   g.ClearSelection()
                   Dim r = g.Rows.Cast(Of DataGridViewRow)().First(Function(x) Convert.ToString(x.Cells(col).Value) = value)
                   g.CurrentCell = r.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
                   r.Selected = True
               End Sub)
    End Sub

    ''' <summary>
    ''' J64: the cash boxes list from the ribbon; its New button makes two boxes in one sitting of
    ''' frmCInsert (which refuses an empty and a repeated name), and Edit renames one.
    ''' </summary>
    <Fact>
    Public Sub CashBoxesAreMadeAndEditedFromTheList()
        Dim n1 = Unique("صندوق"), n2 = Unique("صندوق")
        Answer(Of frmCInsert)(Sub(f)
                                  f.txtCName.Text = n1
                                  f.txtDescription.Text = "اول"
                                  f.btnOK.PerformClick()
                                  f.txtCName.Text = n2
                                  f.btnOK.PerformClick()
                                  f.btnOK.PerformClick()
                                  f.txtCName.Text = n1
                                  f.btnOK.PerformClick()
                                  f.btnCancel.PerformClick()
                              End Sub)
        Click(ProgramFixture.Main.rmnuCashs)
        Dim list = Opened(Of frmCash)()
        Try
            Click(list.btnInsert)
            Assert.Equal({"نام صندوق وارد نشده است", "صندوقی بااین نام قبلا تعریف شده است"}, Ui.Messages)
            Assert.Equal(2, CInt(Scalar("select count(*) from Cash where CName in (@p0,@p1)", n1, n2)))
            Assert.Equal("اول", Scalar("select Description from Cash where CName=@p0", n1))
            Assert.Contains(n1, GridValues(list.dgv, "CName"))
            Assert.Contains(n2, GridValues(list.dgv, "CName"))

            SelectRow(list.dgv, "CName", n2)
            Answer(Of frmCInsert)(Sub(f)
                                      f.txtCName.Text = n2 & " ب"
                                      f.btnOK.PerformClick()
                                  End Sub)
            Click(list.btnUpdate)
            Assert.Equal(1, CInt(Scalar("select count(*) from Cash where CName=@p0", n2 & " ب")))
            Assert.Contains(n2 & " ب", GridValues(list.dgv, "CName"))
            Assert.DoesNotContain(n2, GridValues(list.dgv, "CName"))
        Finally
            CloseAll(Of frmCash)()
        End Try
    End Sub

    ''' <summary>
    ''' J30, J64: a payment deleted from the receipts/payments list takes its credit, cash and journal
    ''' rows with its document, so the cash boxes list counts only the receipt left.
    ''' </summary>
    <Fact>
    Public Sub DeletedPaymentLeavesNoRowsAndTheCashBoxDropsIt()
        Dim person = NewPerson(), cash = NewCash()
        Settle(person, False, 2500000, Sub(d) CashRow(d, cash, False, 2500000))
        Dim paid = Settle(person, True, 500000, Sub(d) CashRow(d, cash, True, 500000))
        Dim list = ReceiptsOf(person)
        Try
            SelectRow(list.dgv, "SanadID", paid.ToString())
            Click(list.btnDelete)
            Assert.Equal(0, CInt(Scalar("select (select count(*) from Credit where SanadID=@p0)+(select count(*) from CHistory where SanadID=@p0)+(select count(*) from SHistory where SanadID=@p0)", paid)))
            Click(ProgramFixture.Main.rmnuCashs)
            Dim boxes = Opened(Of frmCash)()
            SelectRow(boxes.dgv, "ID", cash.ToString())
            Assert.Equal(2500000.0, Ui.Run(Function() CDbl(boxes.dgv.SelectedRows(0).Cells("Amount").Value)))
        Finally
            CloseAll(Of frmEqulize)()
            CloseAll(Of frmCash)()
        End Try
    End Sub

    ''' <summary>
    ''' J66: New bank from the ribbon: frmBInsert refuses an empty name, saves a bank with its card
    ''' terminal, and (the demo's licence) refuses a second bank; the banks list from the ribbon shows
    ''' it and Edit changes a bank in the database and the list. A bank another test left makes the
    ''' first name a second bank too.
    ''' </summary>
    <Fact>
    Public Sub BanksAreMadeAndEditedFromTheList()
        Const Licence = "امكان تعریف بیش از یک بانک در اين ويرايش وجود ندارد"
        Dim n1 = Unique("بانک"), n2 = Unique("بانک"), acc = Unique("حساب")
        Dim before = CInt(Scalar("select count(*) from Bank"))
        Answer(Of frmBInsert)(Sub(f)
                                  f.btnOK.PerformClick()
                                  f.txtBName.Text = n1
                                  f.txtAccountNo.Text = "100-200"
                                  f.mskPosIP.Text = "192.168.1.20"
                                  f.txtPort.Text = "8888"
                                  f.cmbPosType.SelectedIndex = 1
                                  f.btnOK.PerformClick()
                                  f.txtBName.Text = n2
                                  f.btnOK.PerformClick()
                                  f.btnClose.PerformClick()
                              End Sub)
        Dim mine As Object = Nothing
        Try
            Click(ProgramFixture.Main.rmnuBInsert)
            mine = Scalar("select ID from Bank where BName=@p0", n1)
            Click(ProgramFixture.Main.rmnuBanks)
            Dim list = Opened(Of frmBank)()
            If before = 0 Then
                Assert.Equal({"نام بانک وارد نشده است", Licence}, Ui.Messages)
                Assert.Equal("100-200", Scalar("select AccountNo from Bank where ID=@p0", mine))
                Assert.Equal("192.168.1.20", Scalar("select PosIP from Bank where ID=@p0", mine))
                Assert.Equal(8888, CInt(Scalar("select PosPort from Bank where ID=@p0", mine)))
                Assert.Equal(1, CInt(Scalar("select PosType from Bank where ID=@p0", mine)))
                Assert.Contains(n1, GridValues(list.dgv, "BName"))
            Else
                Assert.Equal({"نام بانک وارد نشده است", Licence, Licence}, Ui.Messages)
            End If
            Assert.Equal(Math.Max(before, 1), CInt(Scalar("select count(*) from Bank")))

            Dim id = Ui.Run(Function() list.dgv.Rows(0).Cells("ID").Value)
            Ui.Run(Sub() list.dgv.Rows(0).Selected = True)
            Answer(Of frmBInsert)(Sub(f)
                                      f.txtAccountNo.Text = acc
                                      f.btnOK.PerformClick()
                                  End Sub)
            Click(list.btnUpdate)
            Assert.Equal(acc, Scalar("select AccountNo from Bank where ID=@p0", id))
            Assert.Contains(acc, GridValues(list.dgv, "AccountNo"))
        Finally
            CloseAll(Of frmBank)()
            If mine IsNot Nothing AndAlso Not IsDBNull(mine) Then DropBank(CLng(mine), True)
        End Try
    End Sub

    ''' <summary>
    ''' J68: a deposit from the ribbon puts the amount into the bank and, through the voucher it
    ''' opens, takes it out of the cash box; a missing bank and a zero amount are refused first. The
    ''' deposits list from the ribbon shows it, among deposits only.
    ''' </summary>
    <Fact>
    Public Sub DepositMovesCashIntoTheBankAndIsListed()
        Dim made As Boolean, bank = TheBank(made), cash = NewCash()
        Try
            Answer(Of frmFInsert)(Sub(f)
                                      f.txtAmount.Text = "1000"
                                      f.btnOK.PerformClick()
                                      f.cboBName.SelectedValue = bank
                                      f.txtAmount.Text = "0"
                                      f.btnOK.PerformClick()
                                      f.btnClose.PerformClick()
                                  End Sub)
            Dim count = CInt(Scalar("select count(*) from Sanad"))
            Click(ProgramFixture.Main.rmnuFInsert)
            Assert.Equal({"بانک انتخاب نشده است", "مبلغ وارد شده مساوي صفر است"}, Ui.Messages)
            Assert.Equal(count, CInt(Scalar("select count(*) from Sanad")))

            Dim sanad = Deposit(bank, cash, 250000)
            Assert.Equal(-4, CInt(Scalar("select DID from Sanad where ID=@p0", sanad)))
            Assert.Equal(250000.0, CDbl(Scalar("select sum(Amount) from BHistory where BID=@p0 and SanadID=@p1", bank, sanad)))
            Assert.Equal(-250000.0, CDbl(Scalar("select sum(Amount) from CHistory where CID=@p0 and SanadID=@p1", cash, sanad)))
            Assert.Equal(2, CInt(Scalar("select count(*) from SHistory where SanadID=@p0", sanad)))

            Click(ProgramFixture.Main.rmnuFiches)
            Dim list = Opened(Of frmPayments)()
            Click(list.btnOK)
            Assert.Contains(sanad.ToString(), GridValues(list.dgv, "SanadID").Select(Function(v) v.Replace(",", "")))
            Assert.All(GridValues(list.dgv, "Babat"), Sub(b) Assert.Equal("واریز به حساب", b))
            Assert.All(GridValues(list.dgv, "Amount"), Sub(a) Assert.True(Val(a.Replace(",", "")) > 0))
        Finally
            CloseAll(Of frmPayments)()
            DropBank(bank, made)
        End Try
    End Sub

    ''' <summary>
    ''' J64, J67: both histories open from their lists on the selected box or bank and, from a date
    ''' on, start with the balance from before it and run the balance down the rows.
    ''' </summary>
    <Fact>
    Public Sub HistoriesCarryTheEarlierBalanceAndRunTheBalance()
        ' Dated a year back, away from other tests' rows in the shared bank.
        Dim made As Boolean, bank = TheBank(made), cash = NewCash(), d1 = PDate(-400), d2 = PDate(-398)
        Try
            Deposit(bank, cash, 1000, d1)
            Deposit(bank, cash, 300, d2)
            Dim bName = CStr(Scalar("select BName from Bank where ID=@p0", bank)), cName = CStr(Scalar("select CName from Cash where ID=@p0", cash))

            Click(ProgramFixture.Main.rmnuBanks)
            Dim banks = Opened(Of frmBank)()
            SelectRow(banks.dgv, "BName", bName)
            Click(banks.btnBHistory)
            Dim bh = Opened(Of frmBHistory)()
            Ui.Run(Sub()
                       bh.mskFDate.SelectedDate = d2
                       bh.mskTDate.SelectedDate = d2
                   End Sub)
            Click(bh.btnOK)
            Assert.Equal({"1000", "300"}, GridValues(bh.dgv, "Amount").Select(Function(v) v.Replace(",", "")))
            Assert.Equal({"1000", "1300"}, GridValues(bh.dgv, "Mandeh").Select(Function(v) v.Replace(",", "")))
            Assert.Equal("1,300", Ui.Run(Function() bh.txtSum.Text))

            Click(ProgramFixture.Main.rmnuCashs)
            Dim boxes = Opened(Of frmCash)()
            SelectRow(boxes.dgv, "CName", cName)
            Click(boxes.btnCHistory)
            Dim ch = Opened(Of frmCHistory)()
            Ui.Run(Sub()
                       ch.mskFDate.SelectedDate = d2
                       ch.mskTDate.SelectedDate = d2
                   End Sub)
            Click(ch.btnOK)
            Assert.Equal({"-1000", "-300"}, GridValues(ch.dgv, "Amount").Select(Function(v) v.Replace(",", "")))
            Assert.Equal({"-1000", "-1300"}, GridValues(ch.dgv, "Mandeh").Select(Function(v) v.Replace(",", "")))
        Finally
            CloseAll(Of frmBHistory)()
            CloseAll(Of frmCHistory)()
            CloseAll(Of frmBank)()
            CloseAll(Of frmCash)()
            DropBank(bank, made)
        End Try
    End Sub

    ''' <summary>
    ''' J65, J69: the transfer items and the transfers list are miscellaneous documents, offered only
    ''' with their licence: in the demo each says so and opens nothing.
    ''' </summary>
    <Fact>
    Public Sub TransfersAreOfferedOnlyWithTheirLicence()
        Dim m = ProgramFixture.Main
        For Each item As Object In {m.rmnuFCTCInsert, m.rmnuFBTB, m.rmnuFBTC, m.rmnuFCTC}
            Click(item)
        Next
        Assert.Equal(Enumerable.Repeat("این امکان در این ویرایش وجود ندارد", 4), Ui.Messages)
        Assert.Null(Opened(Of frmDocInsert)())
        Assert.Null(Opened(Of frmDocsM)())
    End Sub

    ''' <summary>
    ''' J65 behind its licence check: a cash-to-cash transfer takes the amount out of one box and into
    ''' the other in one document, which the transfers list (frmDocsM) shows.
    ''' </summary>
    <Fact>
    Public Sub CashTransferMovesTheAmountBetweenBoxes()
        Dim a = NewCash(), b = NewCash()
        Dim sanad = Transfer("انتقال از صندوق به صندوق", Sub(d)
                                                            CashRow(d, a, True, 5000)
                                                            CashRow(d, b, False, 5000)
                                                        End Sub)
        Assert.Equal(-50, CInt(Scalar("select DID from Sanad where ID=@p0", sanad)))
        Assert.Equal(-5000.0, CDbl(Scalar("select sum(Amount) from CHistory where CID=@p0", a)))
        Assert.Equal(5000.0, CDbl(Scalar("select sum(Amount) from CHistory where CID=@p0", b)))
        Act(Sub() Accounting.My.MyProject.Forms.frmDocsM.MeIni())
        Dim list = Opened(Of frmDocsM)()
        Try
            Click(list.btnOK)
            Assert.Contains(sanad.ToString(), GridValues(list.dgv, "SanadID").Select(Function(v) v.Replace(",", "")))
        Finally
            CloseAll(Of frmDocsM)()
        End Try
    End Sub

    ''' <summary>
    ''' J69 behind its licence check: bank to bank pays a bank document out of one bank (frmBHOut in
    ''' the voucher) into the other as a slip; bank to cash pays it into a cash box. The second bank
    ''' is written here, past the demo's one-bank limit, as the licensed program would have it.
    ''' </summary>
    <Fact>
    Public Sub BankTransfersMoveTheAmountOutOfTheBank()
        Dim made As Boolean, bank = TheBank(made), cash = NewCash()
        Scalar("insert into Bank(Code,BName,AccountNo,AccountType,Description,PosIP,PosPort,PosType) values(99,@p0,'','','','',0,0)", Unique("بانک"))
        Dim other = CLng(Scalar("select max(ID) from Bank"))
        Try
            Dim toBank = Transfer("انتقال از بانک به بانک", Sub(d)
                                                               ChequeOutRow(d, bank, "T1", 7000, PDate(0))
                                                               SlipRow(d, other, 7000)
                                                           End Sub)
            Dim toCash = Transfer("انتقال از بانک به صندوق", Sub(d)
                                                                ChequeOutRow(d, bank, "T2", 2000, PDate(0))
                                                                CashRow(d, cash, False, 2000)
                                                            End Sub)
            Assert.Equal(-7000.0, CDbl(Scalar("select sum(Amount) from BHistory where BID=@p0 and SanadID=@p1", bank, toBank)))
            Assert.Equal(7000.0, CDbl(Scalar("select sum(Amount) from BHistory where BID=@p0 and SanadID=@p1", other, toBank)))
            Assert.Equal(-2000.0, CDbl(Scalar("select sum(Amount) from BHistory where BID=@p0 and SanadID=@p1", bank, toCash)))
            Assert.Equal(2000.0, CDbl(Scalar("select sum(Amount) from CHistory where CID=@p0 and SanadID=@p1", cash, toCash)))
            Assert.Equal(2, CInt(Scalar("select count(*) from SHistory where SanadID=@p0", toCash)))
        Finally
            Scalar("delete from Bank where ID=@p0", other)
            DropBank(bank, made)
        End Try
    End Sub

    ''' <summary>
    ''' J70: cheques paid to a person from the ribbon's receive/pay voucher (frmBHOut refuses a cheque
    ''' without its number) are listed by the paid cheques list from the ribbon, filtered by person and
    ''' due date, unpassed, the one falling due within the week in red; the passed filter leaves them
    ''' out and a wrong date is refused.
    ''' </summary>
    <Fact>
    Public Sub PaidChequesAreListedByDueDateAndState()
        Dim made As Boolean, bank = TheBank(made), person = NewPerson()
        Try
            Dim noNumber As Boolean
            Settle(person, True, 700, Sub(d)
                                          Answer(Of frmBHOut)(Sub(b)
                                                                  b.cboBName.SelectedValue = bank
                                                                  b.btnOK.PerformClick()
                                                                  noNumber = b.Visible
                                                                  b.btnClose.PerformClick()
                                                              End Sub)
                                          d.mnuBHOut.PerformClick()
                                          ChequeOutRow(d, bank, "P1", 400, PDate(3))
                                          ChequeOutRow(d, bank, "P2", 300, PDate(40))
                                      End Sub)
            Assert.True(noNumber)
            Assert.Equal({"شماره چک وارد نشده است"}, Ui.Messages)

            Click(ProgramFixture.Main.rmnuPCheque)
            Dim list = Opened(Of frmPCheque)()
            Ui.Run(Sub()
                       list.cboDate.SelectedValue = "RDate"
                       list.mskFDate.SelectedDate = PDate(0)
                       list.mskTDate.SelectedDate = PDate(60)
                       list.cboPName.SelectedValue = person
                   End Sub)
            Click(list.btnOK)
            Assert.Equal({"P1", "P2"}, GridValues(list.dgv, "SerialNo"))
            Assert.Equal({"400", "300"}, GridValues(list.dgv, "Amount").Select(Function(v) v.Replace(",", "")))
            Assert.Equal({"پاس نشده", "پاس نشده"}, GridValues(list.dgv, "StateD"))
            Assert.Equal(Drawing.Color.Red, Ui.Run(Function() list.dgv.Rows(0).DefaultCellStyle.BackColor))
            Assert.NotEqual(Drawing.Color.Red, Ui.Run(Function() list.dgv.Rows(1).DefaultCellStyle.BackColor))

            Click(list.btnFilter)
            Ui.Run(Sub() list.cboState.SelectedValue = CInt(Enums.PayChequeState.Passed))
            Click(list.btnOK)
            Assert.Empty(GridValues(list.dgv, "SerialNo"))

            Click(list.btnFilter)
            Ui.Run(Sub() list.mskFDate.SelectedDate = "")
            Click(list.btnOK)
            Assert.Equal({"شماره چک وارد نشده است", "تاریخ وارد شده صحیح نیست"}, Ui.Messages)
        Finally
            CloseAll(Of frmPCheque)()
            DropBank(bank, made)
        End Try
    End Sub

    ''' <summary>
    ''' J71: cheques received in a receipt from the ribbon are listed by the received cheques list from
    ''' the ribbon; Edit changes one; passing refuses a cheque not yet due and passes a due one into
    ''' the bank in a document of its own; the due-date averaging weighs the selected cheques.
    ''' </summary>
    <Fact>
    Public Sub ReceivedChequesAreListedEditedPassedAndAveraged()
        Dim made As Boolean, bank = TheBank(made), person = NewPerson()
        Try
            Settle(person, False, 1000, Sub(d)
                                            ChequeInRow(d, "R1", 600, PDate(-2))
                                            ChequeInRow(d, "R2", 400, PDate(30))
                                        End Sub)
            Dim r1 = CLng(Scalar("select ID from RCheque where SerialNo='R1' and PID=(select ID from Persons where Code=@p0)", person))
            Dim r2 = CLng(Scalar("select ID from RCheque where SerialNo='R2' and PID=(select ID from Persons where Code=@p0)", person))

            Click(ProgramFixture.Main.rmnuRCheque)
            Dim list = Opened(Of frmRCheque)()
            Ui.Run(Sub()
                       list.cboDate.SelectedValue = "RDate"
                       list.mskFDate.SelectedDate = PDate(-10)
                       list.mskTDate.SelectedDate = PDate(60)
                       list.cboPName.SelectedValue = person
                   End Sub)
            Click(list.btnOK)
            Assert.Equal({"R1", "R2"}, GridValues(list.dgv, "SerialNo").OrderBy(Function(v) v))
            Assert.Equal("1,000", Ui.Run(Function() list.txtSum.Text))
            ' Cheques neither passed nor spent show their state, received.
            Assert.Equal({"دریافت شده", "دریافت شده"}, GridValues(list.dgv, "StateD"))

            Ui.Run(Sub() Pick(list.dgv, "SerialNo", "R2"))
            Answer(Of frmRCInsert)(Sub(f)
                                       f.txtAccountOwner.Text = "صاحب حساب"
                                       f.btnOK.PerformClick()
                                   End Sub)
            Click(list.btnUpdate)
            Assert.Equal("صاحب حساب", Scalar("select AccountOwner from RCheque where ID=@p0", r2))
            Assert.Contains("صاحب حساب", GridValues(list.dgv, "AccountOwner"))

            Click(list.btnRCPass)
            Assert.Equal({"موعد سررسيد چك هنوز نرسيده است"}, Ui.Messages)

            Ui.Run(Sub() Pick(list.dgv, "SerialNo", "R1"))
            Answer(Of frmRCPass)(Sub(f)
                                     f.cboBName.SelectedValue = bank
                                     f.btnOK.PerformClick()
                                 End Sub)
            Click(list.btnRCPass)
            Dim pass = CLng(Scalar("select SanadID from ORCheque where RCID=@p0", r1))
            Assert.Equal(-9, CInt(Scalar("select DID from Sanad where ID=@p0", pass)))
            Assert.Equal(-600.0, CDbl(Scalar("select Amount from ORCheque where RCID=@p0", r1)))
            Assert.Equal(600.0, CDbl(Scalar("select Amount from BHistory where RCID=@p0 and BID=@p1 and SanadID=@p2", r1, bank, pass)))
            Assert.Equal("پاس شده", Ui.Run(Function() Convert.ToString(list.dgv.SelectedRows(0).Cells("StateD").Value)))

            Dim averaged As String = Nothing
            Answer(Of frmRasGiri)(Sub(f)
                                      f.btnOK.PerformClick()
                                      averaged = Ui.Messages.Last()
                                      f.btnClose.PerformClick()
                                  End Sub)
            Ui.Run(Sub() Pick(list.dgv, "SerialNo", "R1", "R2"))
            Click(list.btnRasGiri)
            Assert.StartsWith("چک به مبلغ" & vbNewLine & "1,000" & vbNewLine, averaged)
        Finally
            CloseAll(Of frmRCheque)()
            DropBank(bank, made)
        End Try
    End Sub

    ''' <summary>
    ''' J72: in a payment voucher from the ribbon a received cheque is spent to another person
    ''' (frmRCOut, picked from the received cheques), and in a receipt voucher a cheque paid to a
    ''' person comes back (frmPCOut, picked from that person's paid cheques); the received list shows
    ''' the first spent and the paid list no longer shows the second.
    ''' </summary>
    <Fact>
    Public Sub ChequesAreSpentAndPaidChequesReturned()
        Dim made As Boolean, bank = TheBank(made), person = NewPerson(), payee = NewPerson()
        Try
            Settle(person, False, 450, Sub(d) ChequeInRow(d, "X1", 450, PDate(20)))
            Settle(payee, True, 450, Sub(d)
                                         Answer(Of frmRCOut)(Sub(o)
                                                                 Answer(Of frmRCheque)(Sub(c)
                                                                                           Pick(c.dgv, "SerialNo", "X1")
                                                                                           c.btnSelect.PerformClick()
                                                                                       End Sub)
                                                                 o.btnRCheque.PerformClick()
                                                                 o.btnOK.PerformClick()
                                                             End Sub)
                                         d.mnuRCOut.PerformClick()
                                     End Sub)
            Dim x1 = CLng(Scalar("select ID from RCheque where SerialNo='X1' and PID=(select ID from Persons where Code=@p0)", person))
            Assert.Equal(-450.0, CDbl(Scalar("select Amount from ORCheque where RCID=@p0", x1)))
            Assert.Equal(CLng(Scalar("select ID from Persons where Code=@p0", payee)), CLng(Scalar("select PID from ORCheque where RCID=@p0", x1)))

            Click(ProgramFixture.Main.rmnuRCheque)
            Dim received = Opened(Of frmRCheque)()
            Ui.Run(Sub()
                       received.cboDate.SelectedValue = "RDate"
                       received.mskFDate.SelectedDate = PDate(20)
                       received.mskTDate.SelectedDate = PDate(20)
                       received.cboPName.SelectedValue = person
                   End Sub)
            Click(received.btnOK)
            Assert.Equal({"خرج شده"}, GridValues(received.dgv, "StateD"))
            CloseAll(Of frmRCheque)()

            Settle(person, True, 350, Sub(d) ChequeOutRow(d, bank, "Y1", 350, PDate(25)))
            Settle(person, False, 350, Sub(d)
                                           Answer(Of frmPCOut)(Sub(o)
                                                                   Answer(Of frmPCheque)(Sub(c)
                                                                                             Pick(c.dgv, "SerialNo", "Y1")
                                                                                             c.btnSelect.PerformClick()
                                                                                         End Sub)
                                                                   o.btnRCheque.PerformClick()
                                                                   o.btnOK.PerformClick()
                                                               End Sub)
                                           d.mnuBHReturned.PerformClick()
                                       End Sub)
            Dim y1 = CLng(Scalar("select ID from BHistory where SerialNo='Y1' and Amount<0 and PID=(select ID from Persons where Code=@p0)", person))
            Assert.Equal(350.0, CDbl(Scalar("select Amount from BHistory where OriginalChequeID=@p0", y1)))

            Click(ProgramFixture.Main.rmnuPCheque)
            Dim paid = Opened(Of frmPCheque)()
            Ui.Run(Sub()
                       paid.cboDate.SelectedValue = "RDate"
                       paid.mskFDate.SelectedDate = PDate(25)
                       paid.mskTDate.SelectedDate = PDate(25)
                       paid.cboPName.SelectedValue = person
                   End Sub)
            Click(paid.btnOK)
            Assert.Empty(GridValues(paid.dgv, "SerialNo"))
        Finally
            CloseAll(Of frmRCheque)()
            CloseAll(Of frmPCheque)()
            DropBank(bank, made)
        End Try
    End Sub

    ''' <summary>
    ''' J30: a receipt raised from the receipts list's Edit opens its voucher with the
    ''' change as the remainder; the cash received for it settles the voucher and the rows follow.
    ''' </summary>
    <Fact>
    Public Sub EditedReceiptOpensItsVoucherWithTheChange()
        Dim person = NewPerson(), cash = NewCash()
        Dim sanad = Settle(person, False, 2000000, Sub(d) CashRow(d, cash, False, 2000000))
        Dim list = ReceiptsOf(person)
        Try
            SelectRow(list.dgv, "SanadID", sanad.ToString())
            Dim shown As String = Nothing
            Answer(Of frmEqInsert)(Sub(f)
                                       f.txtAmount.Text = "2500000"
                                       f.btnOK.PerformClick()
                                   End Sub)
            Answer(Of frmDocInsert)(Sub(d)
                                        shown = d.txtMandeh.Text
                                        CashRow(d, cash, False, 500000)
                                        shown &= "|" & d.txtMandeh.Text
                                        d.btnOK.PerformClick()
                                    End Sub)
            Click(list.btnUpdate)
            Assert.Equal("-500,000|0", shown)
            Assert.Equal("-2500000", CStr(Scalar("select Amount from Credit where SanadID=@p0", sanad)))
            Assert.Equal(2500000.0, CDbl(Scalar("select sum(Amount) from CHistory where SanadID=@p0", sanad)))
        Finally
            CloseAll(Of frmEqulize)()
        End Try
    End Sub

    ''' <summary>
    ''' J30: a receipt whose voucher pays the amount on to a second person has two lines in the
    ''' receipts and payments list; deleting it takes both lines off the list.
    ''' </summary>
    <Fact>
    Public Sub DeletedReceiptTakesAllItsLinesOffTheList()
        Dim person = NewPerson(), payee = NewPerson()
        Dim sanad = Settle(person, False, 3000, Sub(d) CreditRow(d, payee, True, 3000))
        Click(ProgramFixture.Main.rmnuEqulize)
        Dim list = Opened(Of frmEqulize)()
        Try
            Ui.Run(Sub() list.cboPName.SelectedIndex = -1)
            Click(list.btnOK)
            Assert.Equal(2, GridValues(list.dgv, "SanadID").Where(Function(v) v = sanad.ToString()).Count())
            SelectRow(list.dgv, "SanadID", sanad.ToString())
            Click(list.btnDelete)
            Assert.DoesNotContain(sanad.ToString(), GridValues(list.dgv, "SanadID"))
        Finally
            CloseAll(Of frmEqulize)()
        End Try
    End Sub
End Class
