Imports System.Data.SqlClient
Imports Accounting

''' <summary>
''' J48-J56, J58, J59: entering and settling invoices. Each test makes its own warehouse rows,
''' cash box, person and goods, starts the job from the ribbon (the licence-gated transfer behind
''' its check), enters lines as a user does (good, quantity, then the OK button, which adds the
''' line when it takes the focus) and settles with the bottom buttons (F8 cash, F9 credit, F11
''' card terminal, F12 document editor).
''' </summary>
<Collection("Program")>
Public Class InvoiceTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

    Private Const NoGoods As String = "هیچ کالایی در فاکتور وارد نشده است"
    Private Const NoPerson As String = "هیچ شخصی انتخاب نشده است"
    Private Const Unsaved As String = "فاكتور ثبت نشده است"

    <Fact>
    Public Sub J48_PurchaseInvoiceIsSavedAndPaidFromTheCashBox()
        Dim w = World.Make("J48")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuInFact.PerformClick())
        Try
            Dim before = Ui.Run(Function() CLng(Val(f.txtCode.Text.Replace(",", ""))))
            Ui.Run(Sub()
                       Assert.Equal("فاکتور خرید", f.Text)
                       ' Settling an empty invoice is refused.
                       f.btnCash.PerformClick()
                       Pick(f, w.PCode)
                       AddLine(f, w.G1Code, 3)
                       AddLine(f, w.G2Code, 2)
                       Assert.Equal(2, f.dgv.Rows.Count)
                       Assert.Equal("7,000", f.txtSum.Text)
                       f.cboCName.SelectedValue = w.CID
                       f.btnCash.PerformClick()
                       ' The form is cleared for the next invoice, with the next code.
                       Assert.Equal(0, f.dgv.Rows.Count)
                       Assert.Equal(before + 1, CLng(Val(f.txtCode.Text.Replace(",", ""))))
                   End Sub)
            Assert.Contains(NoGoods, Ui.Messages)
            Assert.Equal("-1|-1|" & before, Ui.Run(Function() Rows("select s.DID,i.DID,i.Code from Sanad s join InVoice i on i.SanadID=s.ID where s.PID=@p0", w.PID)))
            Assert.Equal($"{w.G1}|{w.SID}|3|1000;{w.G2}|{w.SID}|2|2000", Ui.Run(Function() Lines(w.PID)))
            Assert.Equal($"{w.CID}|-7000", Ui.Run(Function() Rows("select c.CID,c.Amount from CHistory c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID)))
        Finally
            Close(f)
        End Try
    End Sub

    ''' <summary>
    ''' J48: a purchase of a taxable good at a 10% rate, printed: the print's sum without tax is the
    ''' total less the tax.
    ''' </summary>
    <Fact>
    Public Sub J48_PurchasePrintShowsTheSumWithoutTax()
        Dim w = World.Make("TAX")
        Ui.Run(Sub() stpGood(Enums.TriAction.Update, Tax:=True, ID:=w.G1, DELmsg:=False))
        Dim rate As String = Nothing
        Settings(Sub(s)
                     rate = s.txtTax.Text
                     s.txtTax.Text = "10"
                 End Sub)
        Dim f As frmInVoiceFF = Nothing
        Try
            f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuInFact.PerformClick())
            Ui.Run(Sub()
                       Pick(f, w.PCode)
                       AddLine(f, w.G1Code, 3)
                       Assert.Equal("3,300", f.txtSum.Text)
                       Assert.Equal("300", f.txtWTax.Text)
                       f.chkPrint.Checked = True
                       f.cboCName.SelectedValue = w.CID
                       f.btnCash.PerformClick()
                   End Sub)
            Dim shown = Report().Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal("Sum: 3,000", shown.Single(Function(l) l.StartsWith("Sum: ")))
        Finally
            NoPrint("-1")
            Close(f)
            Settings(Sub(s) s.txtTax.Text = rate)
        End Try
    End Sub

    ''' <summary>
    ''' J48, J50: with the Reset setting on, the code button on a day without invoices of the kind
    ''' gives 1, in the purchase and in the quick sale.
    ''' </summary>
    <Fact>
    Public Sub J48_J50_WithResetTheFirstCodeOfADayIs1()
        Dim reset As Boolean
        Settings(Sub(s)
                     reset = s.chkReset.Checked
                     s.chkReset.Checked = True
                 End Sub)
        Dim f As frmInVoiceFF = Nothing, q As frmInVoiceFF2 = Nothing
        Try
            f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuInFact.PerformClick())
            Assert.Equal("1", Ui.Run(Function()
                                         f.mskIDate.SelectedDate = "1398/06/15"
                                         f.btnCode.PerformClick()
                                         Return f.txtCode.Text
                                     End Function))
            Close(f)
            q = Open(Of frmInVoiceFF2)(Sub() ProgramFixture.Main.rmnuInvoiceQ.PerformClick())
            Assert.Equal("1", Ui.Run(Function()
                                         q.mskIDate.SelectedDate = "1398/06/15"
                                         q.btnCode.PerformClick()
                                         Return q.txtCode.Text
                                     End Function))
        Finally
            Close(q)
            Close(f)
            Settings(Sub(s) s.chkReset.Checked = reset)
        End Try
    End Sub

    <Fact>
    Public Sub J49_SalesInvoiceIsSavedOnCreditWithADueDateAndPrinted()
        Dim w = World.Make("J49")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick())
        Dim due As String = Nothing
        Try
            Ui.Run(Sub()
                       Assert.Equal("فاکتور فروش", f.Text)
                       AddLine(f, w.G1Code, 2)
                       ' Credit needs a person.
                       f.btnCredit.PerformClick()
                       Pick(f, w.PCode)
                       f.chkPrint.Checked = True
                   End Sub)
            Assert.Contains(NoPerson, Ui.Messages)
            Ui.OnShown(Of frmRDate)(Sub(d)
                                        due = d.mskRDate.SelectedDate
                                        d.btnOK.PerformClick()
                                    End Sub)
            Ui.Run(Sub() f.btnCredit.PerformClick())
            Assert.NotNull(due)
            ' Sold at the sales price; the stock goes down and the person owes the amount by the due date.
            Assert.Equal($"{w.G1}|{w.SID}|-2|1500", Ui.Run(Function() Lines(w.PID)))
            Assert.Equal($"3000|{due}", Ui.Run(Function() Rows("select c.Amount,c.RDate from Credit c join Sanad s on s.ID=c.SanadID where s.PID=@p0 and s.DID=-2", w.PID)))
            Assert.True(String.CompareOrdinal(due, Ui.Run(Function() CStr(Scalar("select IDate from Sanad where PID=@p0", w.PID)))) > 0)
            ' The invoice's print lists its line, the person and the credit.
            Dim shown = Report()
            Assert.Contains("inv|", shown)
            Assert.Contains(w.G1Name, shown)
            Assert.Contains("PName:  " & w.PName, shown)
            Assert.Contains("Cr: 3,000", shown)
        Finally
            NoPrint("-2")
            Close(f)
        End Try
    End Sub

    ''' <summary>
    ''' J49: lines priced at the first sales price, then the second price applied to them: the
    ''' line's total price follows the new price.
    ''' </summary>
    <Fact>
    Public Sub J49_AnotherSalesPriceAppliedRepricesTheLinesTotal()
        Dim w = World.Make("FEE")
        Ui.Run(Sub() stpGood(Enums.TriAction.Update, Fi2:=1800, ID:=w.G1, DELmsg:=False))
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick())
        Try
            Ui.Run(Sub()
                       Pick(f, w.PCode)
                       ' A good of two prices asks for its price first; the OK again takes the first.
                       AddLine(f, w.G1Code, 2)
                       f.btnOK.Focus()
                       Assert.Equal("3,000", f.dgv.Rows(0).Cells("GheymatKol").FormattedValue)
                       f.cboFee.SelectedIndex = 1
                       f.btnApplyFee.PerformClick()
                       Assert.Equal("3,600", f.txtSum.Text)
                       Assert.Equal("3,600", f.dgv.Rows(0).Cells("GheymatKol").FormattedValue)
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J50_QuickSaleIsSavedAndPaidFromTheCashBox()
        Dim w = World.Make("J50")
        Dim f = Open(Of frmInVoiceFF2)(Sub() ProgramFixture.Main.rmnuInvoiceQ.PerformClick())
        Try
            Assert.Equal("فاکتور فروش سریع", Ui.Run(Function() f.Text))
            ' The person and the good are chosen by their codes typed with real keys and Enter.
            TypeCode(f.cboPName, w.PCode)
            TypeCode(f.cboGName, w.G2Code)
            Assert.Equal(w.G2Code, Ui.Run(Function() f.cboGName.SelectedValue))
            Ui.Run(Sub()
                       ' Entering lines here is licence-gated (strV position 20): the demo refuses it.
                       f.txtTedad.Focus()
                       f.btnOK.Focus()
                       Assert.Equal(0, f.dgv.Rows.Count)
                       ' Behind the check: the lines as the entry adds them (sales quantities negative).
                       f.dgvRowAdd(0, w.G2Code, "", w.G2Name, w.G2, "", 1, -1, 0, "عدد", "", 2500, 2500, 2500, 0, "", 0, "فی فروش1", "انبار اصلی", w.SID, "", 0, "", "", "", "", "", "", 0, "", 2500, 0, 2500, 0, -1, "Insert")
                       f.dgvRowAdd(1, w.G1Code, "", w.G1Name, w.G1, "", 1, -4, 0, "عدد", "", 1500, 1500, 1500, 0, "", 0, "فی فروش1", "انبار اصلی", w.SID, "", 0, "", "", "", "", "", "", 0, "", 6000, 0, 1500, 0, -1, "Insert")
                       Assert.Equal("8,500", f.txtSum.Text)
                       ' Cash needs a cash box.
                       f.btnCash.PerformClick()
                       f.cboCName.SelectedValue = w.CID
                       f.btnCash.PerformClick()
                       Assert.Equal(0, f.dgv.Rows.Count)
                   End Sub)
            Assert.Contains(Ui.Messages, Function(m) m.StartsWith(".برای استفاده از این امکان باید بسته مخصوص به آن را خریداری کنید"))
            Assert.Contains("صندوق انتخاب نشده است", Ui.Messages)
            Assert.Equal($"{w.G2}|{w.SID}|-1|2500;{w.G1}|{w.SID}|-4|1500", Ui.Run(Function() Lines(w.PID)))
            Assert.Equal($"-2|{w.CID}|8500", Ui.Run(Function() Rows("select s.DID,c.CID,c.Amount from CHistory c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID)))
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J51_PurchaseProFormaIsSavedButNotSettled()
        Dim w = World.Make("J51")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuInFactP.PerformClick())
        Try
            Ui.Run(Sub()
                       Assert.Equal("پیش فاکتور خريد", f.Text)
                       Pick(f, w.PCode)
                       AddLine(f, w.G2Code, 5)
                       f.btnCash.PerformClick()
                   End Sub)
            ' A pro-forma is kept out of the stock (Main 0) and moves no money.
            Assert.Equal("-1|False", Ui.Run(Function() Rows("select i.DID,i.Main from InVoice i join Sanad s on s.ID=i.SanadID where s.PID=@p0", w.PID)))
            Assert.Equal($"{w.G2}|{w.SID}|5|2000", Ui.Run(Function() Lines(w.PID)))
            Assert.Equal(0, Ui.Run(Function() CInt(Scalar("select count(*) from CHistory c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID))))
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J52_SalesProFormaIsSavedAndPrinted()
        Dim w = World.Make("J52")
        ' A sales price below the good's minimum asks first; No keeps the line out.
        Ui.Run(Sub() stpGood(Enums.TriAction.Update, MinFee:=2000, ID:=w.G1, DELmsg:=False))
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuOutFactP.PerformClick())
        Try
            Ui.Run(Sub()
                       Assert.Equal("پیش فاکتور فروش", f.Text)
                       Pick(f, w.PCode)
                       AnswerNo()
                       AddLine(f, w.G1Code, 1)
                       Assert.Equal(0, f.dgv.Rows.Count)
                       AddLine(f, w.G1Code, 1)
                       f.chkPrint.Checked = True
                       f.btnCash.PerformClick()
                   End Sub)
            Assert.Contains(Ui.Messages, Function(m) m.StartsWith("قیمت وارد شده کمتر از حداقل قیمت است"))
            Assert.Equal("-2|False", Ui.Run(Function() Rows("select i.DID,i.Main from InVoice i join Sanad s on s.ID=i.SanadID where s.PID=@p0", w.PID)))
            ' The pro-forma's print shows its line in the report view.
            Dim shown = Report()
            Assert.Contains("pof|", shown)
            Assert.Contains(w.G1Name, shown)
        Finally
            NoPrint("-2")
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J53_PurchaseReturnTakesGoodsOutAndCashBack()
        Dim w = World.Make("J53")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuInFactM.PerformClick())
        Try
            Ui.Run(Sub()
                       Assert.Equal("فاکتور برگشت از خرید", f.Text)
                       Pick(f, w.PCode)
                       ' Returning goods that are not in stock asks first; No keeps the line out.
                       AnswerNo()
                       AddLine(f, w.G1Code, 2)
                       Assert.Equal(0, f.dgv.Rows.Count)
                       AddLine(f, w.G1Code, 2)
                       f.cboCName.SelectedValue = w.CID
                       f.btnCash.PerformClick()
                   End Sub)
            Assert.Contains(Ui.Messages, Function(m) m.StartsWith("این عمل موجب منفی شدن موجودی"))
            Assert.Equal($"{w.G1}|{w.SID}|-2|1000", Ui.Run(Function() Lines(w.PID)))
            Assert.Equal("-22|2000", Ui.Run(Function() Rows("select s.DID,c.Amount from CHistory c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID)))
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J54_SalesReturnBringsGoodsBackAndPaysCashOut()
        Dim w = World.Make("J54")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuOutFactM.PerformClick())
        Try
            Ui.Run(Sub()
                       Assert.Equal("فاکتور برگشت از فروش", f.Text)
                       Pick(f, w.PCode)
                       ' A zero quantity adds nothing.
                       AddLine(f, w.G2Code, 0)
                       Assert.Equal(0, f.dgv.Rows.Count)
                       AddLine(f, w.G2Code, 3)
                       f.cboCName.SelectedValue = w.CID
                       ' F8 settles in cash.
                       Press(f, Keys.F8)
                   End Sub)
            ' Taken back at the sales price.
            Assert.Equal($"{w.G2}|{w.SID}|3|2500", Ui.Run(Function() Lines(w.PID)))
            Assert.Equal("-11|-7500", Ui.Run(Function() Rows("select s.DID,c.Amount from CHistory c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID)))
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J55_StoreReceiptBringsGoodsInWithoutMoney()
        Dim w = World.Make("J55")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuStoreReceipt.PerformClick())
        Try
            Ui.Run(Sub()
                       Assert.Equal("رسید انبار", f.Text)
                       Assert.Equal("انتقال", f.btnCash.Text)
                       Assert.False(f.btnCredit.Visible)
                       f.btnCash.PerformClick()
                       Pick(f, w.PCode)
                       AddLine(f, w.G1Code, 7)
                       f.btnCash.PerformClick()
                   End Sub)
            Assert.Contains(NoGoods, Ui.Messages)
            Assert.Equal("-1|False|True", Ui.Run(Function() Rows("select i.DID,i.bnf,i.Main from InVoice i join Sanad s on s.ID=i.SanadID where s.PID=@p0", w.PID)))
            Assert.Equal($"{w.G1}|{w.SID}|7|1000", Ui.Run(Function() Lines(w.PID)))
            Assert.Equal(0, Ui.Run(Function() CInt(Scalar("select count(*) from CHistory c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID))))
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J56_WarehouseTransferTakesGoodsOutAndIntoTheDestination()
        Dim w = World.Make("J56")
        ' The transfer is licence-gated: the ribbon item stays off in the demo, so the test opens
        ' the form as the item would, behind the check. The demo also keeps one warehouse
        ' (strV position 2), so that one is the destination as well.
        Assert.False(Ui.Run(Function() ProgramFixture.Main.rmnuFromStorageToStorage.Enabled))
        Dim f = Open(Of frmInVoiceFF)(Sub()
                                          Dim t As New frmInVoiceFF
                                          t.pnlTop.Tag = -2 : t.pnlBottom.Tag = 1 : t.chkBnf.Checked = False : t.Tag = "Insert"
                                          t.MeIni(0, 0)
                                      End Sub)
        Try
            Ui.Run(Sub()
                       Assert.Equal("انتقال از انبار به انبار", f.Text)
                       Assert.Equal("انتقال", f.btnCash.Text)
                       Pick(f, w.PCode)
                       AddLine(f, w.G2Code, 4)
                       ' A transfer needs its destination.
                       f.btnCash.PerformClick()
                       f.cboCName.SelectedValue = w.SID
                       f.btnCash.PerformClick()
                   End Sub)
            Assert.Contains("انبار مقصد انتخاب نشده است", Ui.Messages)
            ' One document: out of the source (-2) and into the destination (-1), no money.
            Assert.Equal($"-2|{w.G2}|{w.SID}|-4;-1|{w.G2}|{w.SID}|4", Ui.Run(Function() Rows("select i.DID,h.GID,h.SID,h.Tedad from Sanad s join InVoice i on i.SanadID=s.ID join IVHistory h on h.IVID=i.ID where s.PID=@p0 order by i.ID", w.PID)))
            Assert.Equal(0, Ui.Run(Function() CInt(Scalar("select count(*) from CHistory c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID))))
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J58_InvoiceReopenedFromTheListIsEditedAndSavedAgain()
        Dim w = World.Make("J58")
        PaidPurchase(w, 1, 1)
        Dim ids = Ui.Run(Function() Rows("select i.ID,i.SanadID from InVoice i join Sanad s on s.ID=i.SanadID where s.PID=@p0", w.PID)).Split("|"c)
        ' The invoice lists open a row as frmIVHistory's double click does (InvoiceListTests goes
        ' through the lists themselves).
        Dim g As frmInVoiceFF = Nothing
        Try
            g = Open(Of frmInVoiceFF)(Sub()
                                          Dim t As New frmInVoiceFF() : t.Tag = "Update" : t.pnlTop.Tag = -1 : t.pnlBottom.Tag = 1 : t.chkBnf.Checked = True
                                          t.MeIni(CULng(ids(0)), CULng(ids(1)))
                                      End Sub)
            Dim editor As Boolean
            Ui.OnShown(Of frmDocInsert)(Sub(d)
                                            editor = True
                                            d.Close()
                                        End Sub)
            Ui.Run(Sub()
                       Assert.Equal("Update", CStr(g.Tag))
                       Assert.Equal(2, g.dgv.Rows.Count)
                       ' The first line goes from 1 to 6; the second is removed.
                       g.dgv.ClearSelection() : g.dgv.Rows(0).Selected = True
                       g.mnuUpdateRow.PerformClick()
                       g.txtTedad.Text = "6"
                       g.btnOK.Focus()
                       g.dgv.ClearSelection() : g.dgv.Rows(1).Selected = True
                       g.mnuRemoveRow.PerformClick()
                       Assert.Equal("6,000", g.txtSum.Text)
                       ' Saved with F12, which opens the document editor for the settlement.
                       g.btnPayment.PerformClick()
                   End Sub)
            Assert.True(editor)
            Assert.True(Ui.Run(Function() g.IsDisposed))
            Assert.Equal($"{w.G1}|{w.SID}|6|1000", Ui.Run(Function() Lines(w.PID)))
        Finally
            Close(g)
        End Try
    End Sub

    ''' <summary>
    ''' J58: with a department in use, a purchase reopened from the purchase lines
    ''' window has G1 raised from 3 to 4 and is saved with F12: it keeps its two lines in their
    ''' department, and its voucher opens with the change to pay, which the cash paid settles.
    ''' </summary>
    <Fact>
    Public Sub J58_EditedPurchaseKeepsItsLinesAndItsVoucherOpensWithTheChange()
        Dim w = World.Make("J58E")
        Dim part = PurchaseInADepartment(w)
        EditReopened(w, Sub(g)
                            Dim shown As String = Nothing
                            Ui.OnShown(Of frmDocInsert)(Sub(d)
                                                            shown = d.txtMandeh.Text
                                                            TreasuryTests.CashRow(d, w.CID, True, 1000)
                                                            shown &= "|" & d.txtMandeh.Text
                                                            d.btnOK.PerformClick()
                                                        End Sub)
                            SaveEditedLine(g, 0, Sub() g.txtTedad.Text = "4")
                            Assert.Equal("1,000|0", shown)
                            Assert.Equal($"{w.G1}|{part}|4;{w.G2}|{part}|2", Rows("select h.GID,h.PtID,h.Tedad from Sanad s join InVoice i on i.SanadID=s.ID join IVHistory h on h.IVID=i.ID where s.PID=@p0 order by h.ID", w.PID))
                            Assert.Equal(-8000.0, CDbl(Scalar("select sum(c.Amount) from CHistory c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID)))
                        End Sub)
    End Sub

    ''' <summary>
    ''' J58: an edit whose line the save refuses (the demo keeps to the first department)
    ''' leaves the invoice with its old lines.
    ''' </summary>
    <Fact>
    Public Sub J58_RefusedEditLeavesTheInvoiceAsItWas()
        Dim w = World.Make("J58R")
        PurchaseInADepartment(w)
        ' A second department, written past the demo's one.
        Scalar("insert into Part(Code,PtName,Description) values(2,@p0,'')", "بخش دو")
        Dim other = CLng(Scalar("select max(ID) from Part"))
        EditReopened(w, Sub(g)
                            SaveEditedLine(g, 1, Sub() g.cboPtName.SelectedValue = other)
                            Assert.Contains("امكان وارد نمودن اطلاعات در اين بخش وجود ندارد", Ui.Messages)
                            Assert.Equal($"{w.G1}|{w.SID}|3|1000;{w.G2}|{w.SID}|2|2000", Lines(w.PID))
                        End Sub)
    End Sub

    ''' <summary>
    ''' J59: a sale settled with F12 opens its voucher with the amount to receive, which
    ''' the customer's cash brings to 0.
    ''' </summary>
    <Fact>
    Public Sub J59_SaleSettledWithF12IsReceivedToZero()
        Dim w = World.Make("F12")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick())
        Dim shown As String = Nothing
        Try
            Ui.OnShown(Of frmDocInsert)(Sub(d)
                                            shown = d.txtMandeh.Text
                                            TreasuryTests.CashRow(d, w.CID, False, 4000)
                                            shown &= "|" & d.txtMandeh.Text
                                            TreasuryTests.CashRow(d, w.CID, False, 5500)
                                            shown &= "|" & d.txtMandeh.Text
                                            d.btnOK.PerformClick()
                                        End Sub)
            Ui.Run(Sub()
                       Pick(f, w.PCode)
                       AddLine(f, w.G1Code, 3)
                       AddLine(f, w.G2Code, 2)
                       Press(f, Keys.F12)
                   End Sub)
            Assert.Equal("-9,500|-5,500|0", shown)
            Assert.Equal(9500.0, CDbl(Scalar("select sum(c.Amount) from CHistory c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID)))
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J59_CardTerminalSettlesOnlyWhenItAnswersPaid()
        Dim w = World.Make("J59")
        ' The terminal pays into the first bank with a terminal address. The demo keeps one bank,
        ' so a bank made earlier gets the address.
        Dim bank = Ui.Run(Function()
                              Dim id = CLng(Val(Scalar("select min(ID) from Bank") & ""))
                              If id < 1 Then Return stpBank(Enums.TriAction.Insert, MaxCode("Bank", cnnAccounting), "بانک J59", "123", "جاری", "", "127.0.0.1", 1024, 0)
                              stpBank(Enums.TriAction.Update, PosIP:="127.0.0.1", PosPort:=1024, ID:=id)
                              Return id
                          End Function)
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick())
        Try
            Ui.Run(Sub()
                       Pick(f, w.PCode)
                       AddLine(f, w.G2Code, 2)
                       ' The terminal answers unpaid: nothing is saved and the lines stay.
                       f.btnBHIn.PerformClick()
                       Assert.Equal(1, f.dgv.Rows.Count)
                   End Sub)
            Assert.Contains(Ui.Messages, Function(m) m.StartsWith("پرداخت با کارتخوان انجام نشد"))
            Assert.Equal(0, Ui.Run(Function() CInt(Scalar("select count(*) from Sanad where PID=@p0", w.PID))))
            Intek.PcPosLibrary.PCPOS.TestAnswerPaid = True
            Try
                Ui.Run(Sub() f.btnBHIn.PerformClick())
            Finally
                Intek.PcPosLibrary.PCPOS.TestAnswerPaid = False
            End Try
            ' Paid: the invoice is saved and the amount goes into the terminal's bank with its serial.
            Assert.Equal($"{w.G2}|{w.SID}|-2|2500", Ui.Run(Function() Lines(w.PID)))
            Assert.Equal($"{bank}|5000|1", Ui.Run(Function() Rows("select b.BID,b.Amount,case when b.SerialNo<>'' then 1 else 0 end from BHistory b join Sanad s on s.ID=b.SanadID where s.PID=@p0", w.PID)))
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub GoodsAreChosenByCodeAndLinesOfOneGoodAndPriceMerge()
        Dim w = World.Make("MRG")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuInFact.PerformClick())
        Try
            Ui.Run(Sub()
                       ' A name that is no good adds nothing.
                       f.cboGName.Focus()
                       f.cboGName.Text = "نیست " & w.G1Name
                       f.txtTedad.Focus()
                       f.txtTedad.Text = "1"
                       f.btnOK.Focus()
                       Assert.Equal(0, f.dgv.Rows.Count)
                       AddLine(f, w.G1Code, 2)
                       AddLine(f, w.G1Code, 3)
                       ' A code typed in the goods box and Enter choose the good. (Typing clears the
                       ' box's selection; Mono's combo needs -1 twice to clear a bound selection.)
                       f.cboGName.Focus()
                       f.cboGName.SelectedIndex = -1 : f.cboGName.SelectedIndex = -1
                       f.cboGName.Text = w.G2Code.ToString
                       Press(f.cboGName, Keys.Enter)
                       Assert.Equal(w.G2Name, f.cboGName.Text)
                       f.txtTedad.Focus()
                       f.txtTedad.Text = "1"
                       f.btnOK.Focus()
                       Assert.Equal(2, f.dgv.Rows.Count)
                       Assert.Equal(5.0, CDbl(f.dgv.Rows(0).Cells("Quantity").Value))
                       Assert.Equal("7,000", f.txtSum.Text)
                       f.dgv.ClearSelection() : f.dgv.Rows(0).Selected = True
                       f.mnuRemoveRow.PerformClick()
                       Assert.Equal(1, f.dgv.Rows.Count)
                       Assert.Equal("2,000", f.txtSum.Text)
                       Assert.Equal("1", f.txtTotal.Text)
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    ''' <summary>
    ''' Codes typed with real keys (as a user or a barcode scanner types them) and Enter
    ''' choose the person and the good, whose line then settles on credit to that person.
    ''' </summary>
    <Fact>
    Public Sub CodesTypedWithRealKeysChooseThePersonAndTheGood()
        Dim w = World.Make("KEY")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick())
        Try
            TypeCode(f.cboPName, w.PCode)
            TypeCode(f.cboGName, w.G2Code)
            Ui.OnShown(Of frmRDate)(Sub(d) d.btnOK.PerformClick())
            Ui.Run(Sub()
                       f.txtTedad.Focus()
                       f.txtTedad.Text = "2"
                       f.btnOK.Focus()
                       f.btnCredit.PerformClick()
                   End Sub)
            Assert.Equal($"{w.G2}|{w.SID}|-2|2500", Lines(w.PID))
            Assert.Equal("5000", Rows("select c.Amount from Credit c join Sanad s on s.ID=c.SanadID where s.PID=@p0", w.PID))
        Finally
            Close(f)
        End Try
    End Sub

    ''' <summary>
    ''' A good chosen in a sales invoice and its purchases button (F3) open the purchases
    ''' window on that good alone, with its purchase listed.
    ''' </summary>
    <Fact>
    Public Sub GoodsPurchaseHistoryFromTheInvoiceListsThatGoodOnly()
        Dim w = World.Make("HIS")
        PaidPurchase(w, 3, 2)
        Dim ivid = CLng(Scalar("select i.ID from InVoice i join Sanad s on s.ID=i.SanadID where s.PID=@p0", w.PID))
        Dim s As frmInVoiceFF = Nothing, h As frmIVHistory = Nothing
        Try
            s = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick())
            h = Open(Of frmIVHistory)(Sub()
                                          s.cboGName.Focus()
                                          s.cboGName.SelectedValue = w.G2Code
                                          s.btnIn.PerformClick()
                                      End Sub)
            Dim rows = Ui.Run(Function() h.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) (Code:=CLng(r.Cells("GCode").Value), IVID:=CLng(r.Cells("IVID").Value))).ToList())
            Assert.Equal({w.G2Code}, rows.Select(Function(r) r.Code).Distinct())
            Assert.Contains(ivid, rows.Select(Function(r) r.IVID))
        Finally
            Close(h)
            Close(s)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedLinesAsksFirstAndSavesNothing()
        Dim w = World.Make("CLS")
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick())
        Ui.Run(Sub()
                   Pick(f, w.PCode)
                   AddLine(f, w.G1Code, 1)
                   AnswerNo()
                   f.btnClose.PerformClick()
                   Assert.False(f.IsDisposed)
                   f.btnClose.PerformClick()
                   Assert.True(f.IsDisposed)
               End Sub)
        Assert.Equal(2, Ui.Messages.Where(Function(m) m.StartsWith(Unsaved)).Count)
        Assert.Equal(0, Ui.Run(Function() CInt(Scalar("select count(*) from Sanad where PID=@p0", w.PID))))
    End Sub

    ' ---------- helpers ----------

    ''' <summary>
    ''' A department with both goods in it (the other tests' goods have none, so a test that makes
    ''' it removes it again), and a purchase of 3 × G1 and 2 × G2 paid from the cash box. Returns the
    ''' department.
    ''' </summary>
    Private Shared Function PurchaseInADepartment(w As World) As Long
        Scalar("insert into Part(Code,PtName,Description) values(1,@p0,'')", "بخش " & w.PName)
        Dim part = CLng(Scalar("select min(ID) from Part"))
        Scalar("update Good set PtID=@p0 where ID=@p1 or ID=@p2", part, w.G1, w.G2)
        PaidPurchase(w, 3, 2)
        Return part
    End Function

    ''' <summary>A purchase of G1 and G2 entered from the ribbon as a user does and paid from the cash box.</summary>
    Private Shared Sub PaidPurchase(w As World, q1 As Double, q2 As Double)
        Dim f = Open(Of frmInVoiceFF)(Sub() ProgramFixture.Main.rmnuInFact.PerformClick())
        Try
            Ui.Run(Sub()
                       Pick(f, w.PCode)
                       AddLine(f, w.G1Code, q1)
                       AddLine(f, w.G2Code, q2)
                       f.cboCName.SelectedValue = w.CID
                       f.btnCash.PerformClick()
                   End Sub)
        Finally
            Close(f)
        End Try
    End Sub

    ''' <summary>The invoice's line taken back for edit, changed, put back and the invoice saved with F12.</summary>
    Private Shared Sub SaveEditedLine(g As frmInVoiceFF, row As Integer, change As Action)
        Ui.Run(Sub()
                   g.dgv.ClearSelection() : g.dgv.Rows(row).Selected = True
                   g.mnuUpdateRow.PerformClick()
                   change()
                   g.btnOK.Focus()
                   Press(g, Keys.F12)
               End Sub)
    End Sub

    ''' <summary>
    ''' The person's invoice reopened for edit from the purchase lines window (rmnuIn, double click)
    ''' and handed to edit; then both windows close and the department PurchaseInADepartment made goes.
    ''' </summary>
    Private Shared Sub EditReopened(w As World, edit As Action(Of frmInVoiceFF))
        Dim ivid = CLng(Scalar("select i.ID from InVoice i join Sanad s on s.ID=i.SanadID where s.PID=@p0", w.PID))
        Dim l As frmIVHistory = Nothing, g As frmInVoiceFF = Nothing
        Try
            l = Open(Of frmIVHistory)(Sub() ProgramFixture.Main.rmnuIn.PerformClick())
            g = Open(Of frmInVoiceFF)(Sub()
                                          l.btnOK.PerformClick()
                                          Dim row = l.dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CLng(r.Cells("IVID").Value) = ivid)
                                          l.dgv.ClearSelection() : row.Selected = True
                                          DoubleClick(l.dgv, row.Index)
                                      End Sub)
            edit(g)
        Finally
            Close(g)
            Close(l)
            Scalar("delete from Part")
        End Try
    End Sub

    ''' <summary>The rows one test makes: a warehouse, a cash box, a person and two goods.</summary>

    ''' <summary>The person's invoice lines: good, warehouse, quantity, price.</summary>
    Private Shared Function Lines(pid As Long) As String
        Return Rows("select h.GID,h.SID,h.Tedad,h.Fi from Sanad s join InVoice i on i.SanadID=s.ID join IVHistory h on h.IVID=i.ID where s.PID=@p0 order by h.ID", pid)
    End Function

    ''' <summary>The newest report view as "name|cells|header lines"; the view is closed.</summary>
    Private Shared Function Report() As String
        Return Ui.Run(Function()
                          Dim r = Application.OpenForms.OfType(Of frmCReporting)().Last()
                          Dim t = r.lblTitle.Text & "|" & String.Join(" ", r.dgv.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(x) x.Cells.Cast(Of DataGridViewCell)()).Select(Function(c) c.Value & "")) & "|" & r.txtParams.Text
                          r.Close()
                          Return t
                      End Function)
    End Function

    ''' <summary>Changes the program's settings in their window (ribbon item, OK).</summary>
    Private Shared Sub Settings(change As Action(Of frmSettings))
        Ui.OnShown(Of frmSettings)(Sub(s)
                                       change(s)
                                       s.btnOK.PerformClick()
                                   End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuSettings.PerformClick())
    End Sub

    ''' <summary>The print choice is kept per invoice kind; a test that ticks it puts it back.</summary>
    Private Shared Sub NoPrint(kind As String)
        Ui.Run(Sub() SetRegistryValue(kind, "Checked", False))
    End Sub

    ''' <summary>Answers the next message box No: Mono's message box gives its No button DialogResult Cancel.</summary>
    Private Shared Sub AnswerNo()
        Ui.Answers.Enqueue(DialogResult.Cancel)
    End Sub

    Private Shared Sub Press(c As Control, key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>Types the code into the box with real key events and Enter, which moves the focus on.</summary>
    Private Shared Sub TypeCode(box As ComboBox, code As Long)
        Ui.Run(Sub() box.Focus())
        X("xdotool", "type --delay 100 " & code)
        X("xdotool", "key Return")
        ProgramFixture.Wait(Function() Ui.Run(Function() Not box.Focused))
    End Sub

    ''' <summary>Chooses the person as a user does: the name box, then on to the next field.</summary>
    Private Shared Sub Pick(f As frmInVoiceFF, code As Long)
        f.cboPName.Focus()
        f.cboPName.SelectedValue = code
        f.cboGName.Focus()
    End Sub

    ''' <summary>Enters one line as a user does: good, quantity, then the OK button, whose focus adds it.</summary>
    Private Shared Sub AddLine(f As frmInVoiceFF, code As Long, qty As Double)
        f.cboGName.Focus()
        f.cboGName.SelectedValue = code
        f.txtTedad.Focus()
        f.txtTedad.Text = qty.ToString
        f.btnOK.Focus()
    End Sub

    Private Shared Sub AddLine2(f As frmInVoiceFF2, code As Long, qty As Double)
        f.cboGName.Focus()
        f.cboGName.SelectedValue = code
        f.txtTedad.Focus()
        f.txtTedad.Text = qty.ToString
        f.btnOK.Focus()
    End Sub
End Class
