Imports System.Data.SqlClient
Imports Accounting

''' <summary>
''' J57, J60-J63: the invoice lists (pro-formas included), the purchases and sales summaries, the
''' line histories and the store receipts list. The invoices are entered through frmInVoiceFF
''' from the ribbon as a user does; each test makes its own person and goods.
''' </summary>
<Collection("Program")>
Public Class InvoiceListTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

    <Fact>
    Public Sub J57_ListsShowInvoicesOfTheirKindAndProFormasOnlyInTheirOwnList()
        Dim w = World.Make("J57")
        Dim buy = Invoice(Sub() ProgramFixture.Main.rmnuInFact.PerformClick(), w, w.G1Code, 2, True)
        Dim pro = Invoice(Sub() ProgramFixture.Main.rmnuOutFactP.PerformClick(), w, w.G2Code, 1, False)
        Dim inList = ListIVIDs(Sub() ProgramFixture.Main.rmnuInFacts.PerformClick())
        Assert.Contains(buy, inList)
        Assert.DoesNotContain(pro, ListIVIDs(Sub() ProgramFixture.Main.rmnuOutFacts.PerformClick()))
        ' The other lists open on their kinds.
        For Each item As Action In {Sub() ProgramFixture.Main.rmnuInFactsM.PerformClick(), Sub() ProgramFixture.Main.rmnuOutFactsM.PerformClick(), Sub() ProgramFixture.Main.rmnuStoreReceipts.PerformClick(), Sub() ProgramFixture.Main.rmnuFromStorageToStorageList.PerformClick()}
            Assert.DoesNotContain(pro, ListIVIDs(item))
        Next
        ' The sales pro-forma list: a bad date is refused, then the filter lists it with its amount.
        Dim f = Open(Of frmInVoices)(Sub() ProgramFixture.Main.rmnuOutFactsP.PerformClick())
        Try
            Dim shown = Ui.Run(Function()
                                   Assert.Equal("لیست پیش فاکتور فروش", f.Text)
                                   Dim good = f.mskFDate.SelectedDate
                                   f.mskFDate.DateTime = Date.MinValue
                                   ' Up on a day past 28 of month 12 while the year is still empty.
                                   f.mskFDate.Month = 12 : f.mskFDate.Day = 30
                                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.mskFDate.Controls.Find("txtDay", True)(0), {New KeyEventArgs(Keys.Up)})
                                   f.btnOK.PerformClick()
                                   Dim refused = f.gbxFilter.Visible
                                   f.mskFDate.SelectedDate = good
                                   f.btnOK.PerformClick()
                                   Return refused & "|" & String.Join(",", f.dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CLng(r.Cells("IVID").Value) = pro).Select(Function(r) r.Cells("PName").Value & ":" & r.Cells("Amount").Value))
                               End Function)
            Assert.Equal($"True|{w.PName}:2,500", shown)
            Assert.Contains("تاریخ وارد شده صحیح نیست", Ui.Messages)
            ' A double click opens the pro-forma for edit.
            Dim g = Open(Of frmInVoiceFF)(Sub()
                                              Dim row = f.dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CLng(r.Cells("IVID").Value) = pro)
                                              f.dgv.ClearSelection() : row.Selected = True
                                              DoubleClick(f.dgv, row.Index)
                                          End Sub)
            Assert.Equal("پیش فاکتور فروش|Update|1", Ui.Run(Function() g.Text.Trim & "|" & CStr(g.Tag) & "|" & g.dgv.Rows.Count))
            Close(g)
        Finally
            Close(f)
        End Try
    End Sub

    <Fact>
    Public Sub J62_LineHistoryOpensEachRowAsItsOwnKind()
        Dim w = World.Make("J62")
        Dim buy = Invoice(Sub() ProgramFixture.Main.rmnuInFact.PerformClick(), w, w.G1Code, 4, True)
        Dim ret = Invoice(Sub() ProgramFixture.Main.rmnuInFactM.PerformClick(), w, w.G1Code, 1, True)
        ' The purchase lines window (-11) lists purchases and purchase returns; each row opens as its own kind.
        Dim list = Open(Of frmIVHistory)(Sub() ProgramFixture.Main.rmnuIn.PerformClick())
        Try
            Ui.Run(Sub() list.btnOK.PerformClick())
            For Each c In {(buy, "فاکتور خرید"), (ret, "فاکتور برگشت از خرید")}
                Dim g = Open(Of frmInVoiceFF)(Sub()
                                                  Dim row = list.dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CLng(r.Cells("IVID").Value) = c.Item1)
                                                  list.dgv.ClearSelection() : row.Selected = True
                                                  DoubleClick(list.dgv, row.Index)
                                              End Sub)
                Assert.Equal(c.Item2, Ui.Run(Function() g.Text.Trim))
                Close(g)
            Next
        Finally
            Close(list)
        End Try
        ' The sales lines window (-22) does not list the purchase.
        Assert.DoesNotContain(buy, ListIVIDs(Sub() ProgramFixture.Main.rmnuOut.PerformClick()))
    End Sub

    <Fact>
    Public Sub J63_StoreReceiptsListShowsTheReceiptAndOpensNothing()
        Dim w = World.Make("J63")
        Dim rcp = Invoice(Sub() ProgramFixture.Main.rmnuStoreReceipt.PerformClick(), w, w.G1Code, 9, False)
        Dim list = Open(Of frmIVHistory)(Sub() ProgramFixture.Main.rmnuInOut.PerformClick())
        Try
            Dim opened = Ui.Run(Function()
                                    list.btnOK.PerformClick()
                                    Dim row = list.dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CLng(r.Cells("IVID").Value) = rcp)
                                    list.dgv.ClearSelection() : row.Selected = True
                                    Dim n = Application.OpenForms.OfType(Of frmInVoiceFF)().Count
                                    DoubleClick(list.dgv, row.Index)
                                    Return Application.OpenForms.OfType(Of frmInVoiceFF)().Count - n
                                End Function)
            Assert.Equal(0, opened)
        Finally
            Close(list)
        End Try
    End Sub

    <Fact>
    Public Sub J60_J61_SummariesGroupPurchasesByGoodAndSalesByPerson()
        Dim w = World.Make("J60")
        Invoice(Sub() ProgramFixture.Main.rmnuInFact.PerformClick(), w, w.G1Code, 3, True)
        Invoice(Sub() ProgramFixture.Main.rmnuInFact.PerformClick(), w, w.G2Code, 2, True)
        Invoice(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick(), w, w.G2Code, 2, True)
        Invoice(Sub() ProgramFixture.Main.rmnuOutFact.PerformClick(), w, w.G2Code, 1, True)
        Dim bought = Open(Of frmIVH)(Sub() ProgramFixture.Main.rmnuBought.PerformClick())
        Try
            Assert.Contains(w.G1Name & "|3|3,000", Ui.Run(Function()
                                                               bought.btnOK.PerformClick()
                                                               Return Summary(bought)
                                                           End Function))
            ' The person's purchases, 3 at 1,000 and 2 at 2,000: the average price is 7,000 / 5.
            Assert.Equal(1400.0, Ui.Run(Function()
                                            bought.btnFilter.PerformClick()
                                            bought.cboPName.SelectedValue = w.PCode
                                            bought.btnOK.PerformClick()
                                            Return Val(bought.txtAverage.Text.Replace(",", ""))
                                        End Function))
        Finally
            Close(bought)
        End Try
        Dim sold = Open(Of frmIVH)(Sub() ProgramFixture.Main.rmnuGroupByPerson.PerformClick())
        Try
            Assert.Contains(w.PName & "|3|7,500", Ui.Run(Function()
                                                              sold.btnOK.PerformClick()
                                                              Return Summary(sold)
                                                          End Function))
        Finally
            Close(sold)
        End Try
        For Each item As Action In {Sub() ProgramFixture.Main.rmnuGroupByGood.PerformClick(), Sub() ProgramFixture.Main.rmnuGroupByDate.PerformClick()}
            Dim s = Open(Of frmIVH)(item)
            Try
                Assert.True(Ui.Run(Function()
                                       s.btnOK.PerformClick()
                                       Return s.dgv.Rows.Count > 0
                                   End Function))
            Finally
                Close(s)
            End Try
        Next
    End Sub

    ' ---------- helpers ----------

    ''' <summary>The rows one test makes: a person and two goods in the first warehouse, a cash box.</summary>

    ''' <summary>
    ''' Enters one invoice of one line from the ribbon item and saves it (with the cash box when it
    ''' moves money); returns its InVoice ID.
    ''' </summary>
    Private Shared Function Invoice(item As Action, w As World, code As Long, qty As Double, cash As Boolean) As Long
        Dim before = Ui.Run(Function() CLng(Val(Scalar("select max(ID) from InVoice") & "")))
        Dim f = Open(Of frmInVoiceFF)(item)
        Try
            Ui.Run(Sub()
                       f.cboPName.Focus()
                       f.cboPName.SelectedValue = w.PCode
                       f.cboGName.Focus()
                       f.cboGName.SelectedValue = code
                       f.txtTedad.Focus()
                       f.txtTedad.Text = qty.ToString
                       f.btnOK.Focus()
                       If cash Then f.cboCName.SelectedValue = w.CID
                       f.btnCash.PerformClick()
                   End Sub)
        Finally
            Close(f)
        End Try
        Dim id = Ui.Run(Function() Scalar("select max(i.ID) from InVoice i join Sanad s on s.ID=i.SanadID where s.PID=@p0 and i.ID>@p1", w.PID, before))
        Assert.False(IsDBNull(id), "not saved: " & String.Join(" / ", Ui.Messages))
        Return CLng(id)
    End Function

    ''' <summary>The IVIDs a frmIVHistory list opened from the ribbon item shows for today (its filter's OK); the list is closed again.</summary>
    Private Shared Function ListIVIDs(item As Action) As List(Of Long)
        Dim f = Open(Of frmIVHistory)(item)
        Try
            Return Ui.Run(Function()
                              f.btnOK.PerformClick()
                              Return f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CLng(Val(Convert.ToString(r.Cells("IVID").Value)))).ToList()
                          End Function)
        Finally
            Close(f)
        End Try
    End Function

    ''' <summary>The summary's rows as name|quantity|amount, as the grid shows them.</summary>
    Private Shared Function Summary(f As frmIVH) As String
        Return String.Join(";", f.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Where(Function(c) c.Visible).Select(Function(c) Convert.ToString(c.FormattedValue)))))
    End Function
End Class
