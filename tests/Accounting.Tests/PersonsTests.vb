Imports System.Data.SqlClient
Imports Accounting

''' <summary>J25-J35: persons, their groups and accounts, receipts and payments, capital, guarantees, SMS, optical prescriptions, import.</summary>
<Collection("Program")>
Public Class PersonsTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
        Failures.Clear()
    End Sub

    ''' <summary>What the dialogs' answers threw; a dialog whose answer throws is closed, so the test goes on and fails.</summary>
    Private Shared ReadOnly Failures As New List(Of String)

    Private Shared Sub OnShown(Of T As Form)(answer As Action(Of T))
        Ui.OnShown(Of T)(Sub(f)
                             Try
                                 answer(f)
                             Catch ex As Exception
                                 Failures.Add(ex.ToString())
                                 f.Close()
                             End Try
                         End Sub)
    End Sub

    ''' <summary>Clicks a ribbon item as the user does; the dialogs it opens are answered by OnShown.</summary>
    Private Shared Sub Click(item As Func(Of frmMain, Object))
        Ui.Run(Sub() CallByName(item(ProgramFixture.Main), "PerformClick", CallType.Method))
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
    End Sub

    Private Shared Function Unique(prefix As String) As String
        Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    ''' <summary>Saves one person through frmPInsert (opened by the ribbon's new-person item).</summary>
    Private Shared Sub NewPerson(name As String, Optional mobile As String = "")
        OnShown(Of frmPInsert)(Sub(f)
                                   f.txtPName.Text = name
                                   f.txtMTel.Text = mobile
                                   f.btnOK.PerformClick()
                                   f.btnClose.PerformClick()
                               End Sub)
        Click(Function(m) m.rmnuPInsert)
    End Sub

    Private Shared Function Code(name As String) As Long
        Return CLng(Scalar("select Code from Persons where PName=@p0", name))
    End Function

    ''' <summary>
    ''' Receives from (or pays to) a person through the ribbon's receive/pay item; the document that
    ''' follows gets its cash side from the cash box given, or is closed without one.
    ''' </summary>
    Private Shared Sub Settle(name As String, amount As String, Optional pay As Boolean = False, Optional cash As Long = 0, Optional iDate As String = Nothing)
        Dim c = Code(name)
        OnShown(Of frmDocInsert)(Sub(d)
                                     If cash > 0 Then CashSide(d, cash) Else d.Close()
                                 End Sub)
        OnShown(Of frmEqInsert)(Sub(f)
                                    f.cboPName.SelectedValue = c
                                    If iDate IsNot Nothing Then f.mskIDate.SelectedDate = iDate
                                    f.cboAmaliat.SelectedIndex = If(pay, 1, 0)
                                    f.txtAmount.Text = amount
                                    f.btnOK.PerformClick()
                                End Sub)
        Click(Function(m) m.rmnuEqInsert)
    End Sub

    ''' <summary>A cash box of these tests' own, made once per run.</summary>
    Private Shared Function CashBox() As Long
        Dim id = Scalar("select ID from Cash where CName=@p0", "صندوق آزمون اشخاص")
        If id Is Nothing Then
            Scalar("insert into Cash(Code,CName) values(9901,@p0)", "صندوق آزمون اشخاص")
            id = Scalar("select ID from Cash where CName=@p0", "صندوق آزمون اشخاص")
        End If
        Return CLng(id)
    End Function

    ''' <summary>
    ''' Enters the document's cash side the way the user does: its "cash" row, whose entry box
    ''' (opened by frmDocInsert, a plain form) offers the remainder and is confirmed with the cash
    ''' box chosen, then the document's OK. Runs on the UI thread, inside frmDocInsert's answer.
    ''' </summary>
    Private Shared Sub CashSide(d As frmDocInsert, cash As Long)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType() Is GetType(Form) AndAlso x.Visible AndAlso x.Text = d.mnuCHInsert.Text)
                               If box Is Nothing Then Exit Sub
                               t.Stop()
                               Dim combos = box.Controls(0).Controls.OfType(Of ComboBox)().ToList()
                               combos(1).SelectedValue = cash
                               CType(box.AcceptButton, Button).PerformClick()
                           End Sub
        t.Start()
        d.mnuCHInsert.PerformClick()
        t.Dispose()
        d.btnOK.PerformClick()
    End Sub

    <Fact>
    Public Sub J25_NewPersonIsSavedAndNeedsAName()
        Dim a = Unique("شخص"), b = Unique("شخص")
        NewPerson(a, "09120000001")
        NewPerson(b)
        Assert.Equal(1, CInt(Scalar("select count(*) from Persons where PName=@p0 and MTel='09120000001'", a)))
        Assert.Equal(1, CInt(Scalar("select count(*) from Persons where PName=@p0", b)))
        ' A person without a name is refused and the dialog stays.
        Dim stayed As Boolean
        OnShown(Of frmPInsert)(Sub(f)
                                   f.txtPName.Text = ""
                                   f.btnOK.PerformClick()
                                   stayed = f.Visible
                                   f.btnClose.PerformClick()
                               End Sub)
        Click(Function(m) m.rmnuPInsert)
        Assert.True(stayed)
        Assert.Contains("نام شخص وارد نشده است", Ui.Messages)
    End Sub

    <Fact>
    Public Sub J26_PersonsListFiltersByName()
        Dim a = Unique("فهرست")
        NewPerson(a)
        ' The quick-access button opens the same list.
        Click(Function(m) m.rbtnPerson)
        Dim names = Ui.Run(Function()
                               Dim f = Opened(Of frmPersons)()
                               f.cboPName.Text = a
                               f.chkBedBes.Checked = False
                               f.btnOK.PerformClick()
                               Dim l = f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("PName").Value)).ToList()
                               f.Close()
                               Return l
                           End Function)
        Assert.Equal({a}, names)
        ' With the person filter setting on, a name typed with a quote or a star narrows the name list to it.
        Dim b = Unique("O'Neil a*b")
        NewPerson(b)
        Dim setting = Ui.Run(Function() CStr(GetRegistryValue("Settings", "cboPersonFilter", "")))
        Ui.Run(Sub() SetRegistryValue("Settings", "cboPersonFilter", "PName"))
        Try
            Dim offered = Ui.Run(Function()
                                     ProgramFixture.Main.rmnuPersons.PerformClick()
                                     Dim f = Opened(Of frmPersons)()
                                     Dim l As New List(Of String)
                                     For Each typed In {"O'Neil", "a*b"}
                                         TypeInto(f.cboPName, typed)
                                         l.Add(String.Join("|", f.cboPName.Items.Cast(Of Object)().Select(Function(i) f.cboPName.GetItemText(i))))
                                     Next
                                     f.Close()
                                     Return l
                                 End Function)
            Assert.Equal({b, b}, offered)
        Finally
            Ui.Run(Sub() SetRegistryValue("Settings", "cboPersonFilter", setting))
        End Try
    End Sub

    ''' <summary>Types the text into the combo a key at a time, each key raising TextUpdate as typing does.</summary>
    Private Shared Sub TypeInto(box As ComboBox, text As String)
        Dim raise = GetType(ComboBox).GetMethod("OnTextUpdate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        box.Text = ""
        For i = 1 To text.Length
            box.Text = text.Substring(0, i)
            raise.Invoke(box, {EventArgs.Empty})
        Next
    End Sub

    <Fact>
    Public Sub J27_PersonGroupIsDefinedListedAndRenamedButNotTwice()
        Dim g = Unique("گروه"), g2 = Unique("گروه")
        OnShown(Of frmPGInsert)(Sub(f)
                                    f.txtPGName.Text = g
                                    f.nudRDate.Value = 7
                                    f.btnOK.PerformClick()
                                    ' The same name again is refused.
                                    f.txtPGName.Text = g
                                    f.btnOK.PerformClick()
                                    f.btnClose.PerformClick()
                                End Sub)
        Click(Function(m) m.rmnuPGInsert)
        Assert.Contains("این گروه قبلا تعریف شده است", Ui.Messages)
        Assert.Equal(1, CInt(Scalar("select count(*) from PGroups where PGName=@p0 and FiCode=7", g)))
        ' The list shows it; its edit renames it.
        OnShown(Of frmPGInsert)(Sub(f)
                                    f.txtPGName.Text = g2
                                    f.btnOK.PerformClick()
                                End Sub)
        Dim shown = Ui.Run(Function()
                               ProgramFixture.Main.rmnuPGroups.PerformClick()
                               Dim f = Opened(Of frmPGroups)()
                               Dim r = f.dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CStr(x.Cells("PGName").Value) = g)
                               f.dgv.ClearSelection()
                               r.Selected = True
                               f.btnUpdate.PerformClick()
                               Dim names = f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells("PGName").Value)).ToList()
                               f.Close()
                               Return names
                           End Function)
        Assert.Contains(g2, shown)
        Assert.DoesNotContain(g, shown)
        Assert.Equal(1, CInt(Scalar("select count(*) from PGroups where PGName=@p0 and FiCode=7", g2)))
    End Sub

    <Fact>
    Public Sub J29_ReceiptAndPaymentAreSavedAndZeroIsRefused()
        Dim a = Unique("تسویه")
        NewPerson(a)
        Settle(a, "1500")
        Settle(a, "400", pay:=True)
        Dim pid = CLng(Scalar("select ID from Persons where PName=@p0", a))
        Assert.Equal(-1100.0, CDbl(Scalar("select sum(Amount) from Credit inner join Sanad on Sanad.ID=Credit.SanadID where Sanad.DID=-5 and Credit.PID=@p0", pid)))
        ' A zero amount is refused and nothing is written (here from the quick-access button).
        Dim c = Code(a)
        OnShown(Of frmEqInsert)(Sub(f)
                                    f.cboPName.SelectedValue = c
                                    f.txtAmount.Text = "0"
                                    f.btnOK.PerformClick()
                                    f.btnClose.PerformClick()
                                End Sub)
        Click(Function(m) m.rbtnEqInsert)
        Assert.Contains("مبلغ وارد شده مساوي صفر است", Ui.Messages)
        Assert.Equal(2, CInt(Scalar("select count(*) from Credit where PID=@p0", pid)))
    End Sub

    <Fact>
    Public Sub J28_PersonAccountListsEntriesWithRunningBalance()
        Dim a = Unique("حساب")
        NewPerson(a)
        Dim cash = CashBox()
        Settle(a, "700", pay:=True, cash:=cash)
        Settle(a, "200", cash:=cash)
        Dim c = Code(a)
        Dim rows = Ui.Run(Function()
                              ProgramFixture.Main.rmnuPHistory.PerformClick()
                              Dim f = Opened(Of frmPHistory)()
                              f.cboPName.SelectedValue = c
                              f.btnOK.Focus()
                              Dim l = f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) (CStr(r.Cells("Comment").Value), CStr(r.Cells("State").Value), Val(Convert.ToString(r.Cells("MandehP").Value).Replace(",", "")))).ToList()
                              f.Close()
                              Return l
                          End Function)
        ' Opening balance, the payment, the receipt, the separator and the period total.
        Assert.Equal(5, rows.Count)
        Assert.Equal(("پرداخت نقدی ", "بد", 700.0), rows(1))
        Assert.Equal(500.0, rows(2).Item3)
        Assert.Equal("بد", rows(4).Item2)
        ' Seen from tomorrow, with a receipt of tomorrow: after a print, the refresh shows the same opening and running balances.
        Dim pc As New Globalization.PersianCalendar, t = Now.AddDays(1)
        Dim tomorrow = pc.GetYear(t).ToString("0000") & "/" & pc.GetMonth(t).ToString("00") & "/" & pc.GetDayOfMonth(t).ToString("00")
        Settle(a, "100", cash:=cash, iDate:=tomorrow)
        Dim balances = Ui.Run(Function()
                                  ProgramFixture.Main.rmnuPHistory.PerformClick()
                                  Dim f = Opened(Of frmPHistory)()
                                  f.cboPName.SelectedValue = c
                                  f.mskFDate.SelectedDate = tomorrow
                                  f.mskTDate.SelectedDate = tomorrow
                                  f.btnOK.Focus()
                                  Dim shown = Function() String.Join(" ", f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("MandehP").Value)))
                                  Dim l As New List(Of String) From {shown()}
                                  f.mnuAllRows.PerformClick()
                                  Application.OpenForms.OfType(Of frmCReporting)().Last().Close()
                                  f.btnRefresh.PerformClick()
                                  l.Add(shown())
                                  f.Close()
                                  Return l
                              End Function)
        Assert.Equal("500 400 ---- 400", balances(0))
        Assert.Equal(balances(0), balances(1))
    End Sub

    <Fact>
    Public Sub J30_ReceiptsListShowsEditsAndDeletes()
        Dim a = Unique("دریافت")
        NewPerson(a)
        Settle(a, "900")
        Settle(a, "300", pay:=True)
        Click(Function(m) m.rmnuEqulize)
        Dim f = Ui.Run(Function() Opened(Of frmEqulize)())
        Dim c = Code(a)
        Dim amounts = Ui.Run(Function()
                                 f.cboPName.SelectedValue = c
                                 f.btnOK.PerformClick()
                                 Return f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CDbl(r.Cells("Amount").Value)).ToList()
                             End Function)
        Assert.Equal({900.0, -300.0}, amounts)
        ' The receipt is edited to 950.
        OnShown(Of frmDocInsert)(Sub(d) d.Close())
        OnShown(Of frmEqInsert)(Sub(e)
                                    e.txtAmount.Text = "950"
                                    e.btnOK.PerformClick()
                                End Sub)
        Ui.Run(Sub()
                   f.dgv.ClearSelection()
                   f.dgv.Rows(0).Selected = True
                   f.btnUpdate.PerformClick()
               End Sub)
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
        Dim pid = CLng(Scalar("select ID from Persons where PName=@p0", a))
        Assert.Equal(-950.0, CDbl(Scalar("select Amount from Credit where PID=@p0 and Amount<0", pid)))
        ' The payment is deleted with its document.
        Dim sanad = CLng(Scalar("select SanadID from Credit where PID=@p0 and Amount>0", pid))
        Dim left = Ui.Run(Function()
                              f.dgv.ClearSelection()
                              f.dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CDbl(r.Cells("Amount").Value) = -300).Selected = True
                              f.btnDelete.PerformClick()
                              Dim l = f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CDbl(r.Cells("Amount").Value)).ToList()
                              f.Close()
                              Return l
                          End Function)
        Assert.Equal({950.0}, left)
        Assert.Equal(0, CInt(Scalar("select count(*) from Sanad where ID=@p0", sanad)))
        Assert.Equal(-950.0, CDbl(Scalar("select sum(Amount) from Sanad inner join Credit on Sanad.ID=Credit.SanadID where Credit.PID=@p0", pid)))
    End Sub

    <Fact>
    Public Sub J31_CapitalIsSavedWithItsCashSideAndListed()
        Dim a = Unique("سرمایه")
        NewPerson(a)
        Dim pid = CLng(Scalar("select ID from Persons where PName=@p0", a))
        Dim cash = CashBox()
        OnShown(Of frmDocInsert)(Sub(d) CashSide(d, cash))
        OnShown(Of frmMInsert)(Sub(f)
                                   f.cboPName.SelectedValue = pid
                                   f.txtAmount.Text = "5000"
                                   f.btnOK.PerformClick()
                               End Sub)
        Click(Function(m) m.rmnuMInsert)
        Dim sanad = CLng(Scalar("select SanadID from Money where PID=@p0 and Amount=-5000", pid))
        Assert.Equal(-6, CInt(Scalar("select DID from Sanad where ID=@p0", sanad)))
        Assert.Equal(5000.0, CDbl(Scalar("select sum(Amount) from CHistory where SanadID=@p0", sanad)))
        ' A capital entry without its person is refused.
        OnShown(Of frmMInsert)(Sub(f)
                                   f.txtAmount.Text = "100"
                                   f.btnOK.PerformClick()
                                   f.btnClose.PerformClick()
                               End Sub)
        Click(Function(m) m.rmnuMInsert)
        Assert.Contains("هیچ شخصی انتخاب نشده است", Ui.Messages)
        ' The capital list shows the cash brought in under the person's name.
        Dim rows = Ui.Run(Function()
                              ProgramFixture.Main.rmnuMoney.PerformClick()
                              Dim f = Opened(Of frmPayments)()
                              f.btnOK.PerformClick()
                              Dim l = f.dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CLng(r.Cells("SanadID").Value) = sanad).Select(Function(r) (CStr(r.Cells("Amaliat").Value), CDbl(r.Cells("Amount").Value), CStr(r.Cells("PName").Value))).ToList()
                              f.Close()
                              Return l
                          End Function)
        Assert.Equal({("دریافت نقدی", 5000.0, a)}, rows)
    End Sub

    <Fact>
    Public Sub J32_GuaranteesAreSavedListedAndDeletedAndNeedAKind()
        Dim a = Unique("ضامن"), serial = Unique("سریال")
        NewPerson(a)
        Dim pid = CLng(Scalar("select ID from Persons where PName=@p0", a))
        OnShown(Of frmAsnInsert)(Sub(f)
                                     ' A cheque received from a listed person.
                                     f.cboPName.SelectedValue = pid
                                     f.cboAType.Text = "چک"
                                     f.txtSerialNo.Text = serial
                                     f.txtAmount.Text = "2000000"
                                     f.btnOK.PerformClick()
                                     ' A document given to a person typed in, without its kind: refused, then given.
                                     f.cboAmaliat.SelectedIndex = 1
                                     f.cboPName.Text = a & " دوم"
                                     f.txtSerialNo.Text = serial
                                     f.txtAmount.Text = "300000"
                                     f.btnOK.PerformClick()
                                     f.cboAType.Text = "سفته"
                                     f.btnOK.PerformClick()
                                     f.btnClose.PerformClick()
                                 End Sub)
        Click(Function(m) m.rmnuAsnInsert)
        Assert.Contains("نوع ضمانت وارد نشده است", Ui.Messages)
        Assert.Equal(2000000.0, CDbl(Scalar("select Amount from Assurance where PID=@p0 and AType=N'چک'", pid)))
        Assert.Equal(-300000.0, CDbl(Scalar("select Amount from Assurance where PName=@p0 and AType=N'سفته'", a & " دوم")))
        ' The list shows both; the given one is deleted.
        Dim left As Integer
        Dim rows = Ui.Run(Function()
                              ProgramFixture.Main.rmnuAssurance.PerformClick()
                              Dim f = Opened(Of frmAssurance)()
                              f.btnOK.PerformClick()
                              Dim mine = Function() f.dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CStr(r.Cells("SerialNo").Value) = serial)
                              Dim l = mine().Select(Function(r) (CStr(r.Cells("Amaliat").Value), CStr(r.Cells("PName").Value), CDbl(r.Cells("Amount").Value))).ToList()
                              f.dgv.ClearSelection()
                              mine().Single(Function(r) CStr(r.Cells("Amaliat").Value) = "پرداخت").Selected = True
                              f.btnDelete.PerformClick()
                              left = mine().Count()
                              f.Close()
                              Return l
                          End Function)
        Assert.Equal({("دریافت", a, 2000000.0), ("پرداخت", a & " دوم", 300000.0)}, rows)
        Assert.Equal(1, left)
        Assert.Equal(0, CInt(Scalar("select count(*) from Assurance where PName=@p0", a & " دوم")))
    End Sub

    <Fact>
    Public Sub J33_SmsGoesThroughTheServiceAndAWrongPasswordIsRefused()
        Dim dll = IO.Path.Combine(ProgramFixture.Repo, "stubs", "SmsService", "bin", "Debug", "net10.0", "SmsService.dll")
        Dim data = IO.Path.Combine(IO.Path.GetTempPath(), "sms-" & Guid.NewGuid().ToString("N"))
        Dim probe = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim p = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim service = Process.Start(New ProcessStartInfo("dotnet", $"""{dll}"" --port {p} --data ""{data}"" --credit 100 --user shop --pass secret") With {.UseShellExecute = False})
        Try
            ProgramFixture.Wait(Function()
                                    Try
                                        Using c As New Net.Sockets.TcpClient("127.0.0.1", p)
                                            Return True
                                        End Using
                                    Catch ex As Net.Sockets.SocketException
                                        Return False
                                    End Try
                                End Function)
            Dim send = Sub(pass As String, type As UInt16, numbers As String(), bed As String)
                           Dim table As New DataTable
                           table.Columns.Add("No", GetType(String))
                           table.Columns.Add("Bed", GetType(String))
                           For Each n In numbers
                               table.Rows.Add(n, bed)
                           Next
                           OnShown(Of frmSydevioSms)(Sub(f)
                                                         ' The proxy is pointed at this test's service.
                                                         Dim proxy = GetType(frmSydevioSms).GetField("s", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                                                         proxy.Endpoint.Address = Activator.CreateInstance(proxy.Endpoint.Address.GetType(), $"http://127.0.0.1:{p}/sms/")
                                                         f.txtUName.Text = "shop"
                                                         f.txtPass.Text = pass
                                                         f.txtFrom.Text = "3000"
                                                         If type = 0 Then f.txtBefore.Text = "بدهی شما"
                                                         f.txtAfter.Text = If(type = 0, "ریال است", "حراج آخر هفته")
                                                         f.btnSend.PerformClick()
                                                         f.Close()
                                                     End Sub)
                           ' The SMS items of the lists are licence-gated: the form is opened as they open it.
                           Ui.Run(Sub()
                                      Using sms As New frmSydevioSms(table, type)
                                          sms.ShowDialog()
                                      End Using
                                  End Sub)
                           Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
                       End Sub
            ' The persons list sends one text to its rows.
            send("wrong", 1, {"09121111111", "09122222222"}, "")
            Assert.Contains("عدم اعتبار کافی", Ui.Messages)
            Assert.False(IO.File.Exists(IO.Path.Combine(data, "sent.jsonl")))
            send("secret", 1, {"09121111111", "09122222222"}, "")
            Assert.Contains("ارسال با موفقیت انجام شد", Ui.Messages)
            ' The debtors list puts each one's debt between its two texts.
            send("secret", 0, {"09123333333"}, "300")
            Dim sent = IO.File.ReadAllLines(IO.Path.Combine(data, "sent.jsonl"))
            Assert.Equal(3, sent.Length)
            Assert.Contains("""toNum"":""09122222222""", sent(1))
            Assert.Contains("""messageContent"":""حراج آخر هفته""", sent(1))
            Assert.Contains("""messageContent"":""بدهی شما 300 ریال است""", sent(2))
        Finally
            service.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub J33_GsmModemSendsToTheListedDebtors()
        Dim a = Unique("بدهکار")
        NewPerson(a, "09123333333")
        Settle(a, "300", pay:=True)
        Dim pid = CLng(Scalar("select ID from Persons where PName=@p0", a))
        Click(Function(m) m.rmnuPerBed)
        Dim before = mCore.SMSClass.Sent.Count
        Dim state = Ui.Run(Function()
                               Dim debtors = Opened(Of frmPerBed)()
                               debtors.chkPName.Checked = True
                               debtors.cboPName.SelectedValue = pid
                               debtors.btnOK.PerformClick()
                               ' frmSMS is opened by nothing in the program: it is opened here as its MeIni does.
                               Accounting.My.MyProject.Forms.frmSMS.MeIni()
                               Dim f = Opened(Of frmSMS)()
                               ' Without a port the modem does not connect and nothing can be sent.
                               f.cboPort.SelectedIndex = -1
                               f.btnConnect.PerformClick()
                               Dim refused = Not f.btnAll.Enabled
                               f.cboPort.SelectedIndex = 0
                               f.btnConnect.PerformClick()
                               f.txtBefore.Text = "بدهی شما"
                               f.txtAfter.Text = "ریال"
                               f.btnAll.PerformClick()
                               f.Close()
                               debtors.Close()
                               Return refused
                           End Function)
        Assert.True(state)
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("امكان اتصال به مودم وجود ندارد"))
        Dim sent = mCore.SMSClass.Sent.Skip(before).ToList()
        Assert.Single(sent)
        Assert.Equal("09123333333", sent(0).ToNumber)
        Assert.Equal("بدهی شما " & Format(300.0, IxneVio.strCur) & " ریال", sent(0).Message)
    End Sub

    <Fact>
    Public Sub J34_OpticalPrescriptionsPerEyeAreSavedEditedAndDeleted()
        Dim a = Unique("اپتیک")
        NewPerson(a)
        Dim c = Code(a)
        Dim pid = CLng(Scalar("select ID from Persons where PName=@p0", a))
        ' Licence-gated in the persons list: opened as its button opens it.
        Dim f = Ui.Run(Function()
                           Dim x = frmOpticalProps.Create(a, c)
                           x.Show()
                           x.btnOK.PerformClick()
                           Return x
                       End Function)
        ' A bad date is refused; then both eyes are saved, with a small prescription image.
        Dim png As Byte()
        Using b As New Drawing.Bitmap(8, 8), ms As New IO.MemoryStream
            b.SetPixel(3, 3, Drawing.Color.Red)
            b.Save(ms, Drawing.Imaging.ImageFormat.Png)
            png = ms.ToArray()
        End Using
        OnShown(Of frmOpticalPropsInsert)(Sub(d)
                                              Dim today = d.mskIDate.SelectedDate
                                              d.mskIDate.SelectedDate = ""
                                              d.btnOK.PerformClick()
                                              d.mskIDate.SelectedDate = today
                                              d.cboSPH.Text = "-1.25" : d.cboCYL.Text = "-0.50" : d.cboAXIS.Text = "90"
                                              d.cboSPHL.Text = "-2.00" : d.cboCYLL.Text = "-0.75" : d.cboAXISL.Text = "180"
                                              d.txtColorPercentage.Text = "20"
                                              d.pbxPrescription.BackgroundImage = Drawing.Image.FromStream(New IO.MemoryStream(png))
                                              d.btnOK.PerformClick()
                                          End Sub)
        Ui.Run(Sub() f.btnInsert.PerformClick())
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
        Assert.Contains("تاریخ وارد شده صحیح نیست", Ui.Messages)
        ' Each eye's row holds the image's own bytes, no more.
        Assert.Equal(png.Length & ";" & png.Length, Rows("select datalength(Prescription) from OpticalProps where PID=@p0", pid))
        Dim Eyes = Function() Ui.Run(Function() f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("IsLeft").Value) & " " & CStr(r.Cells("SPH").Value)).ToList())
        Assert.Equal({"R -1.25", "L -2.00"}, Eyes())
        ' The left eye is edited alone.
        OnShown(Of frmOpticalPropsInsert)(Sub(d)
                                              Assert.False(d.gbxRight.Enabled)
                                              Assert.NotNull(d.pbxPrescription.BackgroundImage)
                                              d.cboSPHL.Text = "-2.25"
                                              d.btnOK.PerformClick()
                                          End Sub)
        Ui.Run(Sub()
                   f.dgv.ClearSelection()
                   f.dgv.Rows(1).Selected = True
                   f.btnUpdate.PerformClick()
               End Sub)
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
        Assert.Equal({"R -1.25", "L -2.25"}, Eyes())
        ' The right eye is deleted.
        Ui.Run(Sub()
                   f.dgv.ClearSelection()
                   f.dgv.Rows(0).Selected = True
                   f.btnDelete.PerformClick()
               End Sub)
        Assert.Equal({"L -2.25"}, Eyes())
        Assert.Equal(1, CInt(Scalar("select count(*) from OpticalProps where PID=@p0 and ColorPercentage=20", pid)))
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub J35_PersonsAreImportedFromAFileAndFaultyRowsAreLeftOut()
        Dim a = Unique("ورودی"), b = Unique("ورودی")
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(file, {"کد,نام,موبایل,تلفن,آدرس,توضیحات",
                                     $",{a},09124444444,,""خیابان اول, پلاک 2"",",
                                     $",{b},,,,",
                                     $",{a},,,,",
                                     $"x1,{a} سوم,,,,"}, Text.Encoding.UTF8)
        Dim status As List(Of String) = Nothing
        OnShown(Of frmImport)(Sub(f)
                                  f.chkHeader.Checked = True
                                  f.txtPath.Text = file
                                  f.btnLoad.PerformClick()
                                  status = f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Status").Value)).ToList()
                                  f.btnOK.PerformClick()
                              End Sub)
        Dim listed = Ui.Run(Function()
                                ProgramFixture.Main.rmnuPersons.PerformClick()
                                Dim f = Opened(Of frmPersons)()
                                ' The list the import refreshes shows every person, whatever their balance.
                                f.chkBedBes.Checked = False
                                f.btnImport.PerformClick()
                                Dim l = f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("PName").Value)).ToList()
                                f.Close()
                                Return l
                            End Function)
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
        Assert.Equal({"", "", "نام تکراری است", "کد نامعتبر است"}, status)
        Assert.Contains("2 شخص ثبت شد", Ui.Messages)
        Assert.Contains(a, listed)
        Assert.Contains(b, listed)
        Assert.Equal("خیابان اول, پلاک 2", CStr(Scalar("select SAddress from Persons where PName=@p0 and MTel='09124444444'", a)))
        Assert.Equal(0, CInt(Scalar("select count(*) from Persons where PName=@p0", a & " سوم")))
    End Sub

    <Fact>
    Public Sub PersonsListShowsANewPersonAndRewritesAnEditedOne()
        Dim a = Unique("فهرست"), g = Unique("گروه")
        OnShown(Of frmPGInsert)(Sub(d)
                                    d.txtPGName.Text = g
                                    d.btnOK.PerformClick()
                                    d.btnClose.PerformClick()
                                End Sub)
        Click(Function(m) m.rmnuPGInsert)
        Click(Function(m) m.rmnuPersons)
        Dim f = Ui.Run(Function() Opened(Of frmPersons)())
        Ui.Run(Sub()
                   f.cboPName.Text = a
                   f.chkBedBes.Checked = False
                   f.btnOK.PerformClick()
               End Sub)
        ' New from the list: the person joins the list's rows at once.
        OnShown(Of frmPInsert)(Sub(d)
                                   d.txtPName.Text = a
                                   d.cboPGName.SelectedIndex = d.cboPGName.FindStringExact(g)
                                   d.txtMTel.Text = "09125555555"
                                   d.btnOK.PerformClick()
                                   d.btnClose.PerformClick()
                               End Sub)
        Ui.Run(Sub() f.btnInsert.PerformClick())
        ' F2 on its row edits it there.
        Dim shown As String = Nothing
        OnShown(Of frmPInsert)(Sub(d)
                                   shown = d.txtPName.Text & "|" & d.txtMTel.Text & "|" & d.cboPGName.Text
                                   d.txtMTel.Text = "09126666666"
                                   d.btnOK.PerformClick()
                               End Sub)
        Dim row = Ui.Run(Function()
                             Dim r = f.dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CStr(x.Cells("PName").Value) = a)
                             f.dgv.ClearSelection()
                             r.Selected = True
                             f.btnUpdate.PerformClick()
                             Dim v = CStr(r.Cells("MTel").Value)
                             f.Close()
                             Return v
                         End Function)
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
        Assert.Equal(a & "|09125555555|" & g, shown)
        Assert.Equal("09126666666", row)
        Assert.Equal("09126666666", CStr(Scalar("select MTel from Persons where PName=@p0", a)))
    End Sub

    <Fact>
    Public Sub PersonCodeMustBeFreeAndARepeatedNameIsAsked()
        Dim a = Unique("تکرار")
        NewPerson(a)
        Dim c = Code(a)
        Dim stayed As New List(Of Boolean)
        OnShown(Of frmPInsert)(Sub(f)
                                   ' A taken code stops the save.
                                   f.txtCode.Text = c.ToString()
                                   f.txtPName.Text = a & " دیگر"
                                   f.btnOK.PerformClick()
                                   stayed.Add(f.txtPName.Text <> "")
                                   ' A taken name is asked about: No keeps the dialog, Yes saves.
                                   f.txtCode.Text = (c + 1000).ToString()
                                   f.txtPName.Text = a
                                   ' Mono's message box gives its No button the Cancel result.
                                   Ui.Answers.Enqueue(DialogResult.Cancel)
                                   f.btnOK.PerformClick()
                                   stayed.Add(f.txtPName.Text <> "")
                                   f.btnOK.PerformClick()
                                   f.btnClose.PerformClick()
                               End Sub)
        Click(Function(m) m.rmnuPInsert)
        Assert.Equal({True, True}, stayed)
        Assert.Contains("کد ' وارد شده تکراری است '", Ui.Messages)
        Assert.Equal(2, Ui.Messages.Where(Function(m) m.StartsWith("نام  وارد شده تکراری است")).Count())
        Assert.Equal(0, CInt(Scalar("select count(*) from Persons where PName=@p0", a & " دیگر")))
        Assert.Equal(2, CInt(Scalar("select count(*) from Persons where PName=@p0", a)))
    End Sub

    <Fact>
    Public Sub PersonsListShowsBalancesToADateBySide()
        Dim tag = Unique("مانده")
        Dim owes = tag & " الف", owed = tag & " ب", even = tag & " ج"
        NewPerson(owes) : NewPerson(owed) : NewPerson(even)
        Settle(owes, "500", pay:=True)
        Settle(owed, "200")
        Click(Function(m) m.rmnuPersons)
        Dim f = Ui.Run(Function() Opened(Of frmPersons)())
        Dim List = Function(bed As Boolean, bes As Boolean, zero As Boolean) Ui.Run(Function()
                                                                                       f.btnFilter.PerformClick()
                                                                                       f.cboPName.Text = tag
                                                                                       f.chkBedBes.Checked = True
                                                                                       f.chkBed.Checked = bed
                                                                                       f.chkBes.Checked = bes
                                                                                       f.chkZero.Checked = zero
                                                                                       f.btnOK.PerformClick()
                                                                                       Return String.Join(" ", f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("PName").Value).Substring(tag.Length + 1) & r.Cells("Bed").Value.ToString & "/" & r.Cells("Bes").Value.ToString)) & " = " & f.txtBed.Text & "/" & f.txtBes.Text
                                                                                   End Function)
        Assert.Equal("الف500/0 ب0/200 = 500/200", List(True, True, False))
        Assert.Equal("الف500/0 = 500/0", List(True, False, False))
        Assert.Equal("ب0/200 ج0/0 = 0/200", List(False, True, True))
        ' Without a date the balances cannot be worked out and the list stays as it was.
        Dim kept = Ui.Run(Function()
                              f.btnFilter.PerformClick()
                              f.mskIDate.SelectedDate = ""
                              f.btnOK.PerformClick()
                              Dim n = f.dgv.RowCount
                              f.Close()
                              Return n
                          End Function)
        Assert.Contains("تاریخ وارد شده صحیح نیست", Ui.Messages)
        Assert.Equal(2, kept)
    End Sub

    <Fact>
    Public Sub SettlingFromThePersonsListOffersWhatSettlesTheBalance()
        Dim tag = Unique("تسویه")
        Dim owes = tag & " الف", owed = tag & " ب"
        NewPerson(owes) : NewPerson(owed)
        Settle(owes, "800", pay:=True)
        Settle(owed, "250")
        Click(Function(m) m.rmnuPersons)
        Dim offered As New List(Of String)
        Dim f = Ui.Run(Function() Opened(Of frmPersons)())
        For Each c In {Code(owes), Code(owed)}
            OnShown(Of frmEqInsert)(Sub(d)
                                        offered.Add(d.cboPName.Text & ":" & d.txtBedBes.Text & ":" & d.cboAmaliat.Text & ":" & d.txtAmount.Text)
                                        d.btnClose.PerformClick()
                                    End Sub)
            Ui.Run(Sub()
                       f.cboPName.SelectedValue = c
                       f.chkBedBes.Checked = False
                       f.btnOK.PerformClick()
                       f.btnEqInset.PerformClick()
                       f.btnFilter.PerformClick()
                   End Sub)
        Next
        Ui.Run(Sub() f.Close())
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
        Assert.Equal({owes & ":800:دریافت:800", owed & ":-250:پرداخت:250"}, offered)
    End Sub

    <Fact>
    Public Sub GuaranteeReturnIsRecordedByItsEditAndFoundByItsReturnDate()
        Dim a = Unique("مرجوع"), serial = Unique("سریال")
        NewPerson(a)
        Dim pid = CLng(Scalar("select ID from Persons where PName=@p0", a))
        OnShown(Of frmAsnInsert)(Sub(f)
                                     f.cboPName.SelectedValue = pid
                                     f.cboAType.Text = "ضمانت نامه بانکی"
                                     f.txtSerialNo.Text = serial
                                     f.txtAmount.Text = "900000"
                                     f.btnOK.PerformClick()
                                     f.btnClose.PerformClick()
                                 End Sub)
        Click(Function(m) m.rmnuAsnInsert)
        ' The list's edit marks it returned to the same person.
        OnShown(Of frmAsnInsert)(Sub(f)
                                     f.chkReturn.Checked = True
                                     f.cboOPName.SelectedValue = pid
                                     f.cboState.Text = "مرجوع شده"
                                     f.btnOK.PerformClick()
                                 End Sub)
        Dim listed = Ui.Run(Function()
                                ProgramFixture.Main.rmnuAssurance.PerformClick()
                                Dim f = Opened(Of frmAssurance)()
                                f.btnOK.PerformClick()
                                f.dgv.ClearSelection()
                                f.dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("SerialNo").Value) = serial).Selected = True
                                f.btnUpdate.PerformClick()
                                ' Listed by return date, it is there with the person it went back to.
                                f.btnFilter.PerformClick()
                                f.cboDate.SelectedValue = "OIDate"
                                f.btnOK.PerformClick()
                                Dim l = f.dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CStr(r.Cells("SerialNo").Value) = serial).Select(Function(r) CStr(r.Cells("State").Value) & "|" & CStr(r.Cells("OPName").Value)).ToList()
                                f.Close()
                                Return l
                            End Function)
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
        Assert.Equal({"مرجوع شده|" & a}, listed)
        Assert.Equal(pid, CLng(Scalar("select OPID from Assurance where SerialNo=@p0 and OIDate<>''", serial)))
    End Sub

    <Fact>
    Public Sub ImportRefusesAMissingFileAndAFileWithoutGoodRows()
        Dim a = Unique("ورودی")
        NewPerson(a)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(file, {$";{a};0912"}, Text.Encoding.UTF8)
        Dim rows As New List(Of Integer)
        OnShown(Of frmImport)(Sub(f)
                                  f.txtPath.Text = file & ".gone"
                                  f.btnLoad.PerformClick()
                                  rows.Add(f.dgv.RowCount)
                                  f.chkHeader.Checked = False
                                  f.txtPath.Text = file
                                  f.btnLoad.PerformClick()
                                  rows.Add(f.dgv.RowCount)
                                  f.btnOK.PerformClick()
                                  rows.Add(If(f.Visible, 1, 0))
                                  f.btnClose.PerformClick()
                              End Sub)
        Ui.Run(Sub()
                   ProgramFixture.Main.rmnuPersons.PerformClick()
                   Dim f = Opened(Of frmPersons)()
                   f.btnImport.PerformClick()
                   f.Close()
               End Sub)
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
        Assert.Equal({0, 1, 1}, rows)
        Assert.Contains("فایل انتخاب شده وجود ندارد", Ui.Messages)
        Assert.Contains("ردیفی برای ورود وجود ندارد", Ui.Messages)
        Assert.Equal(1, CInt(Scalar("select count(*) from Persons where PName=@p0", a)))
    End Sub

    <Fact>
    Public Sub PersonsPickerGivesTheRowChosenWithSpace()
        Dim tag = Unique("انتخاب")
        NewPerson(tag & " الف") : NewPerson(tag & " ب")
        Dim picked = Ui.Run(Function()
                                ' As an invoice opens it on the name typed so far.
                                Using frm As New frmPersons(True)
                                    frm.chkBedBes.Checked = False
                                    frm.cboPName.Text = tag
                                    frm.btnOK_Click(Nothing, Nothing)
                                    Ui.OnShown(Of frmPersons)(Sub(f)
                                                                  f.dgv.ClearSelection()
                                                                  f.dgv.Rows(1).Selected = True
                                                                  f.dgv.CurrentCell = f.dgv.Rows(1).Cells("PName")
                                                                  f.dgv.Focus()
                                                                  SendKeys.Send(" ")
                                                              End Sub)
                                    Dim r = frm.ShowDialog()
                                    Return r.ToString() & " " & CStr(frm.dgv.SelectedRows(0).Cells("PName").Value)
                                End Using
                            End Function)
        Assert.Equal("OK " & tag & " ب", picked)
    End Sub

    <Fact>
    Public Sub ListsOpenTheirEntryDialogsFromTheirNewButtons()
        Dim titles As New List(Of String)
        OnShown(Of frmPGInsert)(Sub(d)
                                    titles.Add(d.Text)
                                    d.btnClose.PerformClick()
                                End Sub)
        OnShown(Of frmEqInsert)(Sub(d)
                                    titles.Add(d.Text)
                                    d.btnClose.PerformClick()
                                End Sub)
        OnShown(Of frmAsnInsert)(Sub(d)
                                     titles.Add(d.Text)
                                     d.btnClose.PerformClick()
                                 End Sub)
        Ui.Run(Sub()
                   ProgramFixture.Main.rmnuPGroups.PerformClick()
                   Dim g = Opened(Of frmPGroups)()
                   g.btnInsert.PerformClick()
                   g.Close()
                   ProgramFixture.Main.rmnuEqulize.PerformClick()
                   Dim e = Opened(Of frmEqulize)()
                   e.btnCancel.PerformClick()
                   e.btnInsert.PerformClick()
                   e.Close()
                   ProgramFixture.Main.rmnuAssurance.PerformClick()
                   Dim a = Opened(Of frmAssurance)()
                   a.btnCancel.PerformClick()
                   a.btnInsert.PerformClick()
                   a.Close()
               End Sub)
        Assert.True(Failures.Count = 0, String.Join(vbLf, Failures))
        Assert.Equal({"گروه جدید", "دریافت و پرداخت", "چک/سند ضمانتی جدید"}, titles)
    End Sub

    <Fact>
    Public Sub AccountListFromThePersonsListOpensOnItsPerson()
        Dim a = Unique("حساب")
        NewPerson(a)
        Settle(a, "700", pay:=True, cash:=CashBox())
        Dim c = Code(a)
        Dim rows = Ui.Run(Function()
                              ProgramFixture.Main.rmnuPersons.PerformClick()
                              Dim p = Opened(Of frmPersons)()
                              p.cboPName.SelectedValue = c
                              p.chkBedBes.Checked = False
                              p.btnOK.PerformClick()
                              p.btnPHistory.PerformClick()
                              Dim f = Opened(Of frmPHistory)()
                              f.btnOK.Focus()
                              Dim l = f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Comment").Value) & "|" & CStr(r.Cells("MandehP").Value)).ToList()
                              l.Insert(0, f.Text)
                              f.Close()
                              p.Close()
                              Return l
                          End Function)
        Assert.Equal({a, "بدهی شما از قبل |0", "پرداخت نقدی |700", "----------|----", "گردش دوره|700"}, rows)
    End Sub

    <Fact>
    Public Sub PersonsListFindsAPersonByTheCodeTyped()
        Dim a = Unique("کد")
        NewPerson(a)
        Dim c = Code(a)
        Dim found = Ui.Run(Function()
                               ProgramFixture.Main.rmnuPersons.PerformClick()
                               Dim f = Opened(Of frmPersons)()
                               f.chkBedBes.Checked = False
                               f.cboPName.Focus()
                               f.cboPName.Text = c.ToString()
                               SendKeys.SendWait("{ENTER}")
                               f.btnOK.PerformClick()
                               Dim l = f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("PName").Value)).ToList()
                               f.Close()
                               Return l
                           End Function)
        Assert.Equal({a}, found)
    End Sub
End Class
