Imports System.Data.SqlClient
Imports Accounting

''' <summary>
''' J91-J97: management reports (debtors, discounts, payments and receipts, due-dated credits,
''' expenses/incomes, profit and loss, marketers' commission). Their data is one sales invoice
''' (paid from the cash box, with a discount and a marketer) entered through the invoice form,
''' payments through the settle form and a due-dated credit through a document, made once per run.
''' </summary>
<Collection("Program")>
Public Class ReportTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

    ''' <summary>The rows every report reads.</summary>
    Private Class Data
        Public U, Customer, Debtor, Debtor2, Marketer, Good, Due As String
        Public CustomerID, DebtorID, Debtor2ID, DueID, MarketerID, PtID, SanadID As Long
    End Class

    Private Shared made As Data

    Private Shared Function World() As Data
        If made IsNot Nothing Then Return made
        Dim d As New Data
        d.U = Guid.NewGuid().ToString("N").Substring(0, 6)
        d.Customer = "مشتری " & d.U : d.Debtor = "بدهکار " & d.U : d.Debtor2 = "بدهکار دو " & d.U
        d.Marketer = "بازاریاب " & d.U : d.Good = "کالا " & d.U : d.Due = "سررسید " & d.U
        Dim gCode, cid As Long
        Ui.Run(Sub()
                   If CLng(Scalar("select count(ID) from Part")) = 0 Then stpPart(Enums.TriAction.Insert, 1, "بخش مرکزی", "")
                   d.PtID = CLng(Scalar("select min(ID) from Part"))
                   Dim sid = CLng(Val(Scalar("select min(ID) from Storage") & ""))
                   If sid < 1 Then sid = stpStorage(Enums.TriAction.Insert, MaxCode("Storage", cnnAccounting), "انبار اصلی", "")
                   d.CustomerID = NewPerson(d.Customer, 0, "09121110001")
                   d.DebtorID = NewPerson(d.Debtor, 0, "09121110002")
                   d.Debtor2ID = NewPerson(d.Debtor2, 0, "")
                   d.DueID = NewPerson(d.Due, 0, "09121110003")
                   cid = stpCash(Enums.TriAction.Insert, MaxCode("Cash", cnnAccounting), "صندوق " & d.U, "")
                   d.MarketerID = NewPerson(d.Marketer, 10, "")
                   gCode = MaxCode("Good", cnnAccounting)
                   stpGood(Enums.TriAction.Insert, gCode, "", d.Good, 0, sid, d.PtID, 1000, 1500, 0, 0, 0, 0, 0, 0, 0, 0, 0, False, False, False, False, False,
                           1, "عدد", "", 0, 0, 0, 0, False, 0, False, 10, True, "")
               End Sub)
        ' The stock: 5 bought at 1000 from a supplier, paid from the cash box.
        Ui.Run(Sub()
                   ProgramFixture.Main.rmnuInFact.PerformClick()
                   Dim f = Application.OpenForms.OfType(Of frmInVoiceFF)().Last()
                   f.cboPName.Focus()
                   f.cboPName.SelectedValue = CLng(Scalar("select Code from Persons where ID=@p0", NewPerson("فروشنده " & d.U, 0, "")))
                   f.cboGName.Focus()
                   f.cboGName.SelectedValue = gCode
                   f.txtTedad.Focus()
                   f.txtTedad.Text = "5"
                   f.btnOK.Focus()
                   f.cboCName.SelectedValue = cid
                   f.btnCash.PerformClick()
                   f.Close()
               End Sub)
        ' The sale: 2 x 1500 less a discount of 300, paid from the cash box, through the marketer.
        Ui.Run(Sub()
                   ProgramFixture.Main.rmnuOutFact.PerformClick()
                   Dim f = Application.OpenForms.OfType(Of frmInVoiceFF)().Last()
                   f.cboPName.Focus()
                   f.cboPName.SelectedValue = CLng(Scalar("select Code from Persons where ID=@p0", d.CustomerID))
                   f.cboMtID.Focus()
                   f.cboMtID.SelectedValue = d.MarketerID
                   f.nudMtPercent.Value = 10
                   f.cboGName.Focus()
                   f.cboGName.SelectedValue = gCode
                   f.txtTedad.Focus()
                   f.txtTedad.Text = "2"
                   f.btnOK.Focus()
                   f.txtDiscountAmount.Text = "300"
                   f.cboCName.SelectedValue = cid
                   f.btnCash.PerformClick()
                   f.Close()
               End Sub)
        Dim sanad = Scalar("select max(SanadID) from InVoice where PID=@p0", d.CustomerID)
        If IsDBNull(sanad) Then Throw New Exception("the sale was not saved: " & String.Join(" / ", Ui.Messages))
        d.SanadID = CLng(sanad)
        ' The debtor: paid 800 on credit, then 300 received back.
        Settle(d.DebtorID, "800", True)
        Settle(d.DebtorID, "300", False)
        Settle(d.Debtor2ID, "250", True)
        ' A due-dated credit of 1200 (a payment to the person, shown as -1200) in a miscellaneous document, through the document's credit dialog.
        Ui.OnShown(Of frmDocInsert)(Sub(x)
                                        x.cboPName.SelectedValue = d.DueID
                                        x.txtDescription.Text = d.Due
                                        Ui.OnShown(Of frmCredit)(Sub(c)
                                                                     c.cboAmaliat.SelectedIndex = 1
                                                                     c.txtAmount.Text = "1200"
                                                                     c.chkRDate.Checked = True
                                                                     c.btnOK.PerformClick()
                                                                 End Sub)
                                        x.mnuCredit.PerformClick()
                                        x.btnOK.PerformClick()
                                    End Sub)
        Ui.Run(Sub() Accounting.My.MyProject.Forms.frmDocInsert.MeIni(ProgramFixture.Main, 0, ProgramFixture.Main.lblNow.Text, 0, "", "", "Insert", -50, 0))
        made = d
        Return d
    End Function

    Private Shared Function NewPerson(name As String, mtPercent As Double, mobile As String) As Long
        Dim p As New BOPerson With {.Code = CUInt(MaxCode("Persons", cnnAccounting)), .PName = name, .Active = True, .MtPercent = mtPercent, .MTel = mobile}
        Return New DAPerson().Insert(p).Value
    End Function

    ''' <summary>
    ''' Pays to (or receives from) a person through the ribbon's settle item; the voucher is given to
    ''' the action, or with none its cash side is left empty.
    ''' </summary>
    Private Shared Sub Settle(pid As Long, amount As String, pay As Boolean, Optional voucher As Action(Of frmDocInsert) = Nothing)
        Ui.OnShown(Of frmDocInsert)(If(voucher, Sub(x) x.Close()))
        Ui.OnShown(Of frmEqInsert)(Sub(f)
                                       f.cboPName.SelectedValue = CLng(Scalar("select Code from Persons where ID=@p0", pid))
                                       f.cboAmaliat.SelectedIndex = If(pay, 1, 0)
                                       f.txtAmount.Text = amount
                                       f.btnOK.PerformClick()
                                   End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuEqInsert.PerformClick())
    End Sub

    ''' <summary>A column's texts over the grid's rows.</summary>
    Private Shared Function Column(g As DataGridView, name As String) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells(name).Value)).ToList()
    End Function

    Private Shared Function Num(s As String) As Double
        Return Val(s.Replace(",", ""))
    End Function

    ' ---- J91 -------------------------------------------------------------------------------------

    <Fact>
    Public Sub J91_DebtorsListShowsWhoOwesAndFiltersByAmount()
        Dim d = World()
        Dim f = Open(Of frmPerBed)(Sub() ProgramFixture.Main.rmnuPerBed.PerformClick())
        Try
            Ui.Run(Sub()
                       ' One person at a time: the first owes 500, the second 250.
                       f.btnFilter.PerformClick()
                       f.chkPName.Checked = True
                       f.cboPName.SelectedValue = d.Debtor2ID
                       f.btnOK.PerformClick()
                       Assert.Equal({d.Debtor2}, Column(f.dgv, "PName"))
                       Assert.Equal(250.0, Num(Column(f.dgv, "Bed")(0)))
                       f.btnFilter.PerformClick()
                       f.cboPName.SelectedValue = d.DebtorID
                       f.btnOK.PerformClick()
                       Assert.Equal({d.Debtor}, Column(f.dgv, "PName"))
                       Assert.Equal(500.0, Num(f.txtBed.Text))
                       ' A range whose upper bound is left empty lets no debt through.
                       f.btnFilter.PerformClick()
                       f.chkFromTo.Checked = True
                       f.txtFrom.Text = "100"
                       f.btnOK.PerformClick()
                       Assert.Empty(Column(f.dgv, "PName"))
                       Assert.Equal(0.0, Num(f.txtBed.Text))
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J91_DebtorIsPrintedAndSettledFromTheList()
        Dim d = World()
        Dim name = "بدهکار سه " & d.U
        Dim pid = Ui.Run(Function() NewPerson(name, 0, ""))
        Dim code = Ui.Run(Function() CLng(Scalar("select Code from Persons where ID=@p0", pid)))
        Settle(pid, "400", True)
        Dim f = Open(Of frmPerBed)(Sub() ProgramFixture.Main.rmnuPerBed.PerformClick())
        Try
            Ui.Run(Sub()
                       f.btnFilter.PerformClick()
                       f.chkPName.Checked = True
                       f.cboPName.SelectedValue = pid
                       f.btnOK.PerformClick()
                       f.mnuAllRows.PerformClick()
                       Dim view = Application.OpenForms.OfType(Of frmCReporting)().Last()
                       Assert.Equal("گزارش prs", view.Text)
                       Assert.Equal(name, view.dgv.Rows(0).Cells("PName").Value)
                       Assert.Contains("Bed: 400", view.txtParams.Text)
                       view.Close()
                   End Sub)
            ' The settle button opens the settle form on the selected debtor; receiving the debt clears it.
            Dim shown As Object = Nothing
            Ui.OnShown(Of frmDocInsert)(Sub(x) x.Close())
            Ui.OnShown(Of frmEqInsert)(Sub(e)
                                           shown = e.cboPName.SelectedValue
                                           e.cboAmaliat.SelectedIndex = 0
                                           e.txtAmount.Text = "400"
                                           e.btnOK.PerformClick()
                                       End Sub)
            Ui.Run(Sub() f.btnEqInset.PerformClick())
            Assert.Equal(code, CLng(shown))
            Ui.Run(Sub()
                       f.btnFilter.PerformClick()
                       f.btnOK.PerformClick()
                       Assert.Empty(Column(f.dgv, "PName"))
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    ' ---- J92 -------------------------------------------------------------------------------------

    <Fact>
    Public Sub J92_DiscountsListShowsTheInvoiceDiscount()
        Dim d = World()
        Dim f = Open(Of frmDiscounts)(Sub() ProgramFixture.Main.rmnuDiscounts.PerformClick())
        Try
            Ui.Run(Sub()
                       ' With the filter box cancelled, Refresh lists every discount.
                       f.btnCancel.PerformClick()
                       f.btnRefresh.PerformClick()
                       Assert.Contains(CStr(d.SanadID), Column(f.dgv, "SanadID").Select(Function(x) Num(x).ToString))
                       f.btnFilter.PerformClick()
                       f.chkPName.Checked = True
                       f.cboPName.SelectedValue = d.CustomerID
                       f.btnOK.PerformClick()
                       Assert.Equal({CStr(d.SanadID)}, Column(f.dgv, "SanadID").Select(Function(x) Num(x).ToString).ToList())
                       ' A sale's discount stands in its document like a receipt from the person, so the sale balances.
                       Assert.Equal(300.0, Num(f.txtTotal.Text))
                       Assert.Equal("دریافت تخفیف", Column(f.dgv, "Amaliat")(0))
                       Assert.Equal(0.0, CDbl(Scalar("select sum(Amount) from vewSHistory where SanadID=@p0", d.SanadID)))
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J92_DiscountRowOfASettlementsVoucherIsListed()
        Dim u = Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim pid = Ui.Run(Function() NewPerson("تخفیف گیرنده " & u, 0, ""))
        Dim rows As String = Nothing
        ' A receipt of 500 from the person, settled wholly by a discount row (the dialog offers the remainder).
        Settle(pid, "500", False, Sub(x)
                                      Ui.OnShown(Of frmDiscount)(Sub(c) c.btnOK.PerformClick())
                                      x.mnuDiscount.PerformClick()
                                      rows = $"{x.dgv.Rows.Count} {x.txtMandeh.Text}"
                                      x.btnOK.PerformClick()
                                  End Sub)
        Assert.Equal("1 0", rows)
        Dim l = Open(Of frmDiscounts)(Sub() ProgramFixture.Main.rmnuDiscounts.PerformClick())
        Try
            Ui.Run(Sub()
                       l.chkPName.Checked = True
                       l.cboPName.SelectedValue = pid
                       l.btnOK.PerformClick()
                       Assert.Equal(500.0, Num(l.txtTotal.Text))
                       Assert.Equal({"دریافت تخفیف"}, Column(l.dgv, "Amaliat"))
                   End Sub)
        Finally
            Close(l)
        End Try
    End Sub

    ' ---- J93 -------------------------------------------------------------------------------------

    <Fact>
    Public Sub J93_PaymentsListShowsThePersonsPaymentAndReceipt()
        Dim d = World()
        Dim f = Open(Of frmPayments)(Sub() ProgramFixture.Main.rmnuPayments.PerformClick())
        Try
            Ui.Run(Sub()
                       f.btnFilter.PerformClick()
                       f.chkPName.Checked = True
                       f.cboPName.SelectedValue = d.DebtorID
                       f.btnOK.PerformClick()
                       Assert.Equal(2, f.dgv.RowCount)
                       Assert.Equal(800.0, Num(f.txtSum.Text))
                       Assert.Equal(300.0, Num(f.txtMinus.Text))
                       Assert.Equal(500.0, Num(f.txtTotal.Text))
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    ' ---- J94 -------------------------------------------------------------------------------------

    <Fact>
    Public Sub J94_CreditsListShowsTheDueDatedCredit()
        Dim d = World()
        Dim f = Open(Of frmCredits)(Sub() ProgramFixture.Main.rmnuCredits.PerformClick())
        Try
            Ui.Run(Sub()
                       f.btnFilter.PerformClick()
                       f.cboBabat.SelectedValue = -50
                       f.cboPName.SelectedValue = CLng(Scalar("select Code from Persons where ID=@p0", d.DueID))
                       f.btnOK.PerformClick()
                       Assert.Equal({-1200.0}, Column(f.dgv, "Amount").Select(AddressOf Num).ToList())
                       Assert.Equal(ProgramFixture.Main.lblNow.Text, Column(f.dgv, "RDate")(0))
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J94_CreditPastThePersonsLimitIsAskedAndCanBeRefused()
        Dim d = World()
        Dim pid = Ui.Run(Function()
                             Dim p As New BOPerson With {.Code = CUInt(MaxCode("Persons", cnnAccounting)), .PName = "سقف " & d.U, .Active = True, .Credit = 1000}
                             Return New DAPerson().Insert(p).Value
                         End Function)
        ' A payment is never checked; a receipt that takes the person past 1000 is asked, and No keeps it out.
        For Each e In {(0, "900", DialogResult.None), (0, "200", DialogResult.Cancel), (1, "1500", DialogResult.None), (0, "1700", DialogResult.Yes)}
            If e.Item3 <> DialogResult.None Then Ui.Answers.Enqueue(e.Item3)
            Ui.OnShown(Of frmDocInsert)(Sub(x)
                                            x.cboPName.SelectedValue = pid
                                            Ui.OnShown(Of frmCredit)(Sub(c)
                                                                         c.cboAmaliat.SelectedIndex = e.Item1
                                                                         c.txtAmount.Text = e.Item2
                                                                         c.btnOK.PerformClick()
                                                                         If c.Visible Then c.Close()
                                                                     End Sub)
                                            x.mnuCredit.PerformClick()
                                            x.btnOK.PerformClick()
                                            If x.Visible Then x.Close()
                                        End Sub)
            Ui.Run(Sub() Accounting.My.MyProject.Forms.frmDocInsert.MeIni(ProgramFixture.Main, 0, ProgramFixture.Main.lblNow.Text, 0, "", "", "Insert", -50, 0))
        Next
        Assert.Equal("900;-1500;1700", Rows("select Amount from Credit where PID=@p0 order by ID", pid))
        Assert.Equal(2, Ui.Messages.Where(Function(m) m.StartsWith("بدهی این شخص از سقف اعتباری خواهد گذشت")).Count())
    End Sub

    ' ---- J95 -------------------------------------------------------------------------------------

    <Fact>
    Public Sub J95_ChargeReportNetsIncomesAgainstExpensesOfAType()
        Dim d = World()
        Dim name = "اجاره " & d.U
        Dim ht = Ui.Run(Function()
                            Scalar("insert into HType(Code,HName,Description) values((select isnull(max(Code),0)+1 from HType),@p0,'')", name)
                            Return CLng(Scalar("select ID from HType where HName=@p0", name))
                        End Function)
        For Each e In {(False, "7000"), (True, "2000")}
            Ui.OnShown(Of frmHInsert)(Sub(h)
                                          h.cboHName.SelectedValue = ht
                                          h.cboAmaliat.SelectedIndex = If(e.Item1, 1, 0)
                                          h.txtAmount.Text = e.Item2
                                          h.cboPtName.SelectedValue = d.PtID
                                          h.txtDescription.Text = name
                                          h.btnOK.PerformClick()
                                      End Sub)
            Ui.OnShown(Of frmDocInsert)(Sub(x) x.btnClose.PerformClick())
            Ui.Run(Sub() ProgramFixture.Main.rmnuHInsert.PerformClick())
        Next
        Dim f = Open(Of frmHazineh)(Sub() ProgramFixture.Main.rmnuCharge.PerformClick())
        Try
            Ui.Run(Sub()
                       f.btnFilter.PerformClick()
                       f.cboHName.SelectedValue = ht
                       f.btnOK.PerformClick()
                       Assert.Equal({-7000.0, 2000.0}, Column(f.dgv, "Amount").Select(AddressOf Num).OrderBy(Function(x) x).ToList())
                       Assert.Equal(-5000.0, Num(f.txtSum.Text))
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    ' ---- J96 -------------------------------------------------------------------------------------

    <Fact>
    Public Sub J96_BenefitShowsThePartAndItsHistory()
        Dim d = World()
        Dim f = Open(Of frmBenefit)(Sub() ProgramFixture.Main.rmnuBenefit.PerformClick())
        Try
            Ui.Run(Sub()
                       Dim part = CStr(Scalar("select PtName from Part where ID=@p0", d.PtID))
                       Dim row = Column(f.dgv, "PtName").IndexOf(part)
                       Assert.True(row >= 0)
                       ' A double click opens the part's history, which lists the sale of the good.
                       f.dgv.ClearSelection()
                       f.dgv.Rows(row).Selected = True
                       DoubleClickRow(f.dgv, row)
                       Dim h = Application.OpenForms.OfType(Of frmBenHistory)().Single()
                       Assert.Equal(part, h.Text)
                       h.btnOK.PerformClick()
                       ' Sold 2 at 1500 from the lot bought at 1000; the discount given takes 300 off.
                       Dim sale = h.dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("Amaliat").Value).Contains(d.Good))
                       Assert.Equal(1000.0, Num(CStr(sale.Cells("Benefit").Value)))
                       Assert.Contains(h.dgv.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("Amaliat").Value) = "تخفیف" AndAlso Num(CStr(r.Cells("SanadID").Value)) = d.SanadID AndAlso Num(CStr(r.Cells("Benefit").Value)) = -300)
                       h.Close()
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    ' ---- J97 -------------------------------------------------------------------------------------

    <Fact>
    Public Sub J97_MarketingShowsTheMarketersCommission()
        Dim d = World()
        Dim f = Open(Of frmMarketing)(Sub() ProgramFixture.Main.rmnuMarketing.PerformClick())
        Try
            Ui.Run(Sub()
                       f.btnFilter.PerformClick()
                       f.cboMtID.SelectedValue = d.MarketerID
                       f.cboType.SelectedIndex = 0
                       f.rdbBenefit.Checked = False
                       f.btnOK.PerformClick()
                       Assert.Equal({d.Good}, Column(f.dgv, "GName"))
                       Assert.Equal(300.0, Num(f.txtSum.Text))
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J97_FixedCommissionOfASalesReturnIsTakenOff()
        Dim d = World()
        Dim u = Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim customer, marketer, gCode, cid As Long
        Ui.Run(Sub()
                   customer = CLng(Scalar("select Code from Persons where ID=@p0", NewPerson("خریدار " & u, 0, "")))
                   marketer = NewPerson("بازاریاب ثابت " & u, 10, "")
                   cid = stpCash(Enums.TriAction.Insert, MaxCode("Cash", cnnAccounting), "صندوق " & u, "")
                   gCode = MaxCode("Good", cnnAccounting)
                   stpGood(Enums.TriAction.Insert, gCode, "", "کالا ثابت " & u, 0, CLng(Scalar("select min(ID) from Storage")), d.PtID, 1000, 1500, 0, 0, 0, 0, 0, 0, 0, 0, 0, False, False, False, False, False,
                           1, "عدد", "", 0, 0, 0, 0, False, 0, False, 0, True, "")
               End Sub)
        ' One sold with a fixed commission of 30 on the line, then brought back with 10.
        For Each e In {(CObj(ProgramFixture.Main.rmnuOutFact), 30), (CObj(ProgramFixture.Main.rmnuOutFactM), 10)}
            Ui.Run(Sub()
                       e.Item1.PerformClick()
                       Dim f = Application.OpenForms.OfType(Of frmInVoiceFF)().Last()
                       f.cboPName.Focus()
                       f.cboPName.SelectedValue = customer
                       f.cboMtID.Focus()
                       f.cboMtID.SelectedValue = marketer
                       f.cboGName.Focus()
                       f.cboGName.SelectedValue = gCode
                       f.nudMtPercent.Value = e.Item2
                       f.txtTedad.Focus()
                       f.txtTedad.Text = "1"
                       f.btnOK.Focus()
                       f.cboCName.SelectedValue = cid
                       f.btnCash.PerformClick()
                       f.Close()
                   End Sub)
        Next
        Dim m = Open(Of frmMarketing)(Sub() ProgramFixture.Main.rmnuMarketing.PerformClick())
        Try
            Ui.Run(Sub()
                       m.btnFilter.PerformClick()
                       m.cboMtID.SelectedValue = marketer
                       m.cboType.SelectedIndex = 1
                       m.btnOK.PerformClick()
                       Assert.Equal({-10.0, 30.0}, Column(m.dgv, "AmPercent").Select(AddressOf Num).OrderBy(Function(x) x).ToList())
                       Assert.Equal(20.0, Num(m.txtSum.Text))
                   End Sub)
        Finally
            Close(m)
        End Try
    End Sub
End Class
