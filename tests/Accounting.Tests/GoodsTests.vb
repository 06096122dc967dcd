Imports System.Data.SqlClient
Imports System.Drawing
Imports System.IO
Imports Accounting

''' <summary>
''' J36-J47: goods, goods groups, warehouses, a good's barcodes and labels, bulk price change,
''' stock history and reports, slow-moving goods, categories and quick-sale buttons.
''' </summary>
<Collection("Program")>
Public Class GoodsTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

#Region "Helpers"
    Private Shared ReadOnly Property Forms As Accounting.My.MyProject.MyForms
        Get
            Return Accounting.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>A value from the program's database, read on the UI thread; called from the test's thread.</summary>
    Private Shared Function Q(sql As String, ParamArray args As Object()) As Object
        Return Ui.Run(Function()
                          Using c As New SqlCommand(sql, IxneVio.cnnAccounting)
                              For i = 0 To args.Length - 1
                                  c.Parameters.AddWithValue("@p" & i, args(i))
                              Next
                              Return c.ExecuteScalar()
                          End Using
                      End Function)
    End Function

    Private Shared Function Uniq(prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    Private Shared Function RowOf(g As DataGridView, column As String, value As String) As DataGridViewRow
        Return g.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(column).Value) = value)
    End Function

    Private Shared Sub SelectOnly(g As DataGridView, r As DataGridViewRow)
        g.ClearSelection()
        r.Selected = True
    End Sub

    ''' <summary>The goods list from the ribbon, filtered with the given boxes (the rest as shipped).</summary>
    Private Shared Function GoodsList(Optional rial As Boolean = False, Optional temp As Boolean = False,
                                      Optional orderPoint As Boolean = False) As frmGood
        ProgramFixture.Main.rmnuGood.PerformClick()
        Dim g = Opened(Of frmGood)()
        g.btnFilter.PerformClick()
        g.chkZero.Checked = True
        g.chkRial.Checked = rial
        g.chkQuantity.Checked = False
        g.chkTemp.Checked = temp
        g.chkOrderPoint.Checked = orderPoint
        g.chkActive.Checked = True
        g.chkInActive.Checked = True
        g.chkWS.Checked = True
        g.chkOS.Checked = True
        g.cboGName.Text = ""
        g.btnOK.PerformClick()
        Return g
    End Function

    ''' <summary>The program's department; the demo allows one, made here when there is none.</summary>
    Private Shared Sub EnsurePart()
        If CInt(Q("select count(*) from Part")) = 0 Then Q("insert into Part(Code,PtName) values(1,@p0)", "فروشگاه")
    End Sub

    ''' <summary>The warehouse (the demo allows one), defined through the ribbon when there is none.</summary>
    Private Shared Function EnsureStorage() As Long
        If CInt(Q("select count(*) from Storage")) = 0 Then
            Ui.OnShown(Of frmStInsert)(Sub(f)
                                           f.txtSName.Text = "انبار مرکزی"
                                           f.btnOK.PerformClick()
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() ProgramFixture.Main.rmnuSInsert.PerformClick())
        End If
        Return CLng(Q("select min(ID) from Storage"))
    End Function

    ''' <summary>Defines a good through the ribbon's dialog and returns its ID.</summary>
    Private Shared Function NewGood(name As String, Optional fi1 As String = "1000", Optional stored As Boolean = False,
                                    Optional orderPoint As String = "", Optional group As String = Nothing) As Long
        EnsurePart()
        If stored Then EnsureStorage()
        Ui.OnShown(Of frmGoodInsert)(Sub(f)
                                         f.txtGName.Text = name
                                         f.txtRUnit.Text = "عدد"
                                         f.txtFi.Text = "900"
                                         f.txtFi1.Text = fi1
                                         f.txtOrderPoint.Text = orderPoint
                                         If stored Then f.cboSName.SelectedIndex = 1
                                         If group IsNot Nothing Then f.cboGGName.SelectedIndex = f.cboGGName.FindStringExact(group)
                                         f.btnOK.PerformClick()
                                         f.btnClose.PerformClick()
                                     End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuGInsert.PerformClick())
        Return CLng(Q("select ID from Good where GName=@p0", name))
    End Function

    ''' <summary>An invoice document of kind did with one line per (good, quantity, price, property).</summary>
    Private Shared Sub AddInvoice(did As Integer, locked As Boolean, ParamArray lines As Object()())
        Dim today = Ui.Run(Function() ProgramFixture.Main.lblNow.Text)
        Q("insert into Sanad(IDate,ITime,DID,UserID,Lock) values(@p0,'10:00',@p1,1,1)", today, did)
        Dim sanad = Q("select max(ID) from Sanad")
        Q("insert into InVoice(SanadID,Code,DID,Main,bnf,Lock) values(@p0,@p1,@p2,1,1,@p3)", sanad, sanad, did, locked)
        Dim iv = Q("select max(ID) from InVoice")
        For Each l As Object() In lines
            Q("insert into IVHistory(IVID,GID,SID,PtID,Tedad,Fi,Prop1) select @p0,ID,SID,PtID,@p1,@p2,@p3 from Good where ID=@p4", iv, l(1), l(2), l(3), l(0))
        Next
    End Sub

    ''' <summary>
    ''' Goods with stock, made once per run: S bought 10 red and 4 blue at 1000, sold 3 red, and a
    ''' temporary (unlocked) sale of 2 red; V bought 8 at 90 and then 6 at 100, sold 4; N kept in
    ''' the warehouse but never bought or sold. Three documents in all.
    ''' </summary>
    Private Class Stock
        Public S, V, N As Long
        Public SName, VName, NName As String
    End Class
    Private Shared ReadOnly StockData As New Lazy(Of Stock)(
        Function()
            Dim d As New Stock With {.SName = Uniq("S-"), .VName = Uniq("V-"), .NName = Uniq("N-")}
            d.S = NewGood(d.SName, "1500", True, "12")
            d.V = NewGood(d.VName, "120", True, "5")
            d.N = NewGood(d.NName, "50", True)
            AddInvoice(-1, True, New Object() {d.S, 10, 1000, "قرمز"}, New Object() {d.S, 4, 1000, "آبی"},
                       New Object() {d.V, 8, 90, ""}, New Object() {d.V, 6, 100, ""})
            AddInvoice(-2, True, New Object() {d.S, -3, 1500, "قرمز"}, New Object() {d.V, -4, 120, ""})
            AddInvoice(-2, False, New Object() {d.S, -2, 1500, "قرمز"})
            Return d
        End Function)
#End Region

#Region "Jobs"
    ''' <summary>J36: new goods from the ribbon (the dialog stays open for the next), a good edited from the list.</summary>
    <Fact>
    Public Sub J36_GoodInsertStoresGoodsAndEditChangesOne()
        EnsurePart()
        Dim a = Uniq("کالا A "), b = Uniq("کالا B ")
        Ui.OnShown(Of frmGoodInsert)(Sub(f)
                                         For Each n In {a, b, ""}
                                             f.txtGName.Text = n
                                             f.txtFi1.Text = "1500"
                                             f.btnOK.PerformClick()
                                         Next
                                         f.btnClose.PerformClick()
                                     End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuGInsert.PerformClick())
        Assert.Equal("نام کالا وارد نشده است", Ui.Messages.Single())
        Assert.Equal(1500.0, CDbl(Q("select Fi1 from Good where GName=@p0", a)))
        Assert.NotEqual(Q("select Code from Good where GName=@p0", a), Q("select Code from Good where GName=@p0", b))

        Dim fi1InGrid As Object = Nothing
        Try
            Ui.OnShown(Of frmGoodInsert)(Sub(f)
                                             f.txtFi1.Text = "1800"
                                             f.btnOK.PerformClick()
                                         End Sub)
            Ui.Run(Sub()
                       Dim g = GoodsList()
                       SelectOnly(g.dgv, RowOf(g.dgv, "Gname", a))
                       g.btnUpdate.PerformClick()
                       fi1InGrid = RowOf(g.dgv, "Gname", a).Cells("Fi1").Value
                   End Sub)
        Finally
            CloseAll(Of frmGood)()
        End Try
        Assert.Equal(1800.0, CDbl(Q("select Fi1 from Good where GName=@p0", a)))
        Assert.Equal(1800.0, CDbl(fi1InGrid))
    End Sub

    ''' <summary>J37: the list shows stock and its value, the stock button tells it, a good is deleted (once declined).</summary>
    <Fact>
    Public Sub J37_GoodsListShowsStockAndValueAndDeletes()
        Dim d = StockData.Value
        Dim gone = NewGood(Uniq("حذفی "))
        Dim goneName = CStr(Q("select GName from Good where ID=@p0", gone))
        Dim qty, value As Object, declinedStays, deletedGone As Boolean
        Try
            Ui.Run(Sub()
                       Dim g = GoodsList(rial:=True)
                       Dim r = RowOf(g.dgv, "Gname", d.SName)
                       qty = r.Cells("Quantity").Value
                       value = r.Cells("Rial").Value
                       SelectOnly(g.dgv, r)
                       g.btnQuantity.PerformClick()
                       SelectOnly(g.dgv, RowOf(g.dgv, "Gname", goneName))
                   End Sub)
            ' Mono's message box gives its No button the DialogResult Cancel (clicking it returns No).
            Ui.Answers.Enqueue(DialogResult.Cancel)
            Ui.Run(Sub() Opened(Of frmGood)().btnDelete.PerformClick())
            declinedStays = CInt(Q("select count(*) from Good where ID=@p0", gone)) = 1
            Ui.Run(Sub()
                       Dim g = Opened(Of frmGood)()
                       g.btnDelete.PerformClick()
                       deletedGone = RowOf(g.dgv, "Gname", goneName) Is Nothing
                   End Sub)
        Finally
            CloseAll(Of frmGood)()
        End Try
        Assert.Equal(11.0, CDbl(qty))
        Assert.Equal(11000.0, CDbl(value))
        ' The stock button counts temporary invoices too (11 - 2).
        Assert.Contains("کل موجودی این کالا 9 است", Ui.Messages)
        Assert.True(declinedStays, "declined delete kept the good")
        Assert.True(deletedGone, "deleted good left the list")
        Assert.Equal(0, CInt(Q("select count(*) from Good where ID=@p0", gone)))
    End Sub

    ''' <summary>J37: a good an invoice line uses is not deleted: the database refuses it (547) and the program says so.</summary>
    <Fact>
    Public Sub J37_GoodAnInvoiceUsesIsNotDeleted()
        Dim name = Uniq("خریده ")
        Dim used = NewGood(name, "100", True)
        AddInvoice(-1, True, New Object() {used, 1, 100, ""})
        Dim stays As Boolean
        Try
            Ui.Run(Sub()
                       Dim g = GoodsList()
                       SelectOnly(g.dgv, RowOf(g.dgv, "Gname", name))
                       g.btnDelete.PerformClick()
                       stays = RowOf(g.dgv, "Gname", name) IsNot Nothing
                   End Sub)
        Finally
            CloseAll(Of frmGood)()
        End Try
        Assert.True(stays, "the good stays in the list")
        Assert.StartsWith("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & "The DELETE statement conflicted with the REFERENCE constraint", Ui.Messages.Last())
        Assert.Equal(1, CInt(Q("select count(*) from Good where ID=@p0", used)))
    End Sub

    ''' <summary>J36, J37: a good made with the list's New shows its name in the list and is deleted from it.</summary>
    <Fact>
    Public Sub J36_J37_GoodAddedFromTheListShowsItsNameAndIsDeleted()
        EnsurePart()
        Dim name = Uniq("کالا L ")
        Dim shown As Object = Nothing, gone As Boolean
        Try
            Ui.OnShown(Of frmGoodInsert)(Sub(f)
                                             f.txtGName.Text = name
                                             f.txtFi1.Text = "1500"
                                             f.btnOK.PerformClick()
                                             f.btnClose.PerformClick()
                                         End Sub)
            Ui.Run(Sub()
                       Dim g = GoodsList()
                       g.btnInsert.PerformClick()
                       shown = g.dgv.SelectedRows(0).Cells("Gname").Value
                       g.btnDelete.PerformClick()
                       gone = RowOf(g.dgv, "Gname", name) Is Nothing
                   End Sub)
        Finally
            CloseAll(Of frmGood)()
        End Try
        Assert.Equal(name, shown)
        Assert.True(gone, "deleted good left the list")
        Assert.Equal(0, CInt(Q("select count(*) from Good where GName=@p0", name)))
        Assert.Equal(1, CInt(Q("select count(*) from UsersLog where Description=@p0", "حذف کالای " & name)))
    End Sub

    ''' <summary>J38: goods groups from the ribbon: two added, a repeated name refused, one renamed.</summary>
    <Fact>
    Public Sub J38_GoodsGroupsAddRefuseRepeatAndRename()
        Dim g1 = Uniq("گروه "), g2 = Uniq("گروه "), renamed = Uniq("گروه ")
        Dim listed As Integer, renamedInGrid As Boolean
        Try
            Ui.Run(Sub() ProgramFixture.Main.rmnuGGroups.PerformClick())
            Ui.OnShown(Of frmGGInsert)(Sub(f)
                                           For Each n In {g1, g2, g1}
                                               f.txtGGName.Text = n
                                               f.btnOK.PerformClick()
                                           Next
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() Opened(Of frmGGroups)().btnInsert.PerformClick())
            Ui.OnShown(Of frmGGInsert)(Sub(f)
                                           f.txtGGName.Text = renamed
                                           f.btnOK.PerformClick()
                                       End Sub)
            Ui.Run(Sub()
                       Dim l = Opened(Of frmGGroups)()
                       listed = {g1, g2}.Count(Function(n) RowOf(l.dgv, "GGName", n) IsNot Nothing)
                       SelectOnly(l.dgv, RowOf(l.dgv, "GGName", g1))
                       l.btnUpdate.PerformClick()
                       renamedInGrid = RowOf(l.dgv, "GGName", renamed) IsNot Nothing
                   End Sub)
        Finally
            CloseAll(Of frmGGroups)()
        End Try
        Assert.Equal(2, listed)
        Assert.Equal("گروهی با این نام قبلا تعریف شده است", Ui.Messages.Single())
        Assert.True(renamedInGrid)
        Assert.Equal(0, CInt(Q("select count(*) from GGroups where GGName=@p0", g1)))
        Assert.Equal(1, CInt(Q("select count(*) from GGroups where GGName=@p0", renamed)))
    End Sub

    ''' <summary>J39: the hidden second-group items open the goods groups and the new-group dialog.</summary>
    <Fact>
    Public Sub J39_SecondGroupItemsOpenTheGoodsGroups()
        Dim name = Uniq("گروه دوم ")
        Try
            Ui.Run(Sub() ProgramFixture.Main.rmnuGGroups2.PerformClick())
            Assert.True(Ui.Run(Function() Opened(Of frmGGroups)().Visible))
            Ui.OnShown(Of frmGGInsert)(Sub(f)
                                           f.txtGGName.Text = name
                                           f.btnOK.PerformClick()
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() ProgramFixture.Main.rmnuGGInsert2.PerformClick())
            Assert.NotNull(Ui.Run(Function() RowOf(Opened(Of frmGGroups)().dgv, "GGName", name)))
        Finally
            CloseAll(Of frmGGroups)()
        End Try
    End Sub

    ''' <summary>J40: the warehouse is edited from its list; a second one is refused by the demo.</summary>
    <Fact>
    Public Sub J40_WarehouseEditedAndDemoAllowsOnlyOne()
        Dim sid = EnsureStorage()
        Dim note = Uniq("توضیح ")
        Dim inGrid As String = Nothing
        Try
            Ui.Run(Sub() ProgramFixture.Main.rmnuStorage.PerformClick())
            Ui.OnShown(Of frmStInsert)(Sub(f)
                                           f.txtDescription.Text = note
                                           f.btnOK.PerformClick()
                                       End Sub)
            Ui.Run(Sub()
                       Dim l = Opened(Of frmStorage)()
                       SelectOnly(l.dgv, RowOf(l.dgv, "ID", CStr(sid)))
                       l.btnUpdate.PerformClick()
                       inGrid = CStr(RowOf(l.dgv, "ID", CStr(sid)).Cells("Description").Value)
                   End Sub)
            Ui.OnShown(Of frmStInsert)(Sub(f)
                                           f.txtSName.Text = Uniq("انبار ")
                                           f.btnOK.PerformClick()
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() Opened(Of frmStorage)().btnInsert.PerformClick())
        Finally
            CloseAll(Of frmStorage)()
        End Try
        Assert.Equal(note, inGrid)
        Assert.Equal(note, CStr(Q("select Description from Storage where ID=@p0", sid)))
        Assert.Equal("امكان تعریف بیش از یک انبار در اين ويرايش وجود ندارد", Ui.Messages.Single())
        Assert.Equal(1, CInt(Q("select count(*) from Storage")))
    End Sub

    ''' <summary>
    ''' J41: the list's barcode button is licence-gated (off in the demo); behind it, a good's
    ''' barcodes are added, one already used by another good is refused, and one is deleted.
    ''' </summary>
    <Fact>
    Public Sub J41_GoodBarcodesAddRefuseUsedAndDelete()
        Dim gid = NewGood(Uniq("بارکددار "))
        Dim other = NewGood(Uniq("دیگر "))
        Dim used = "62" & DateTime.Now.Ticks.ToString().Substring(8)
        Q("insert into BarCode(BarCode,GID) values(@p0,@p1)", used, other)
        Dim c1 = used & "1", c2 = used & "2"
        Dim gated As Boolean, shown As Integer
        Try
            Ui.Run(Sub() gated = Not GoodsList().btnBarCode.Enabled)
            Ui.Run(Sub() Forms.frmGoodBarCodes.MeIni(gid, "بارکددار"))
            Ui.OnShown(Of frmGoodBarCodesInsert)(Sub(f)
                                                     For Each c In {c1, c2, used}
                                                         f.txtBarCode.Text = c
                                                         f.btnOK.PerformClick()
                                                     Next
                                                     f.btnClose.PerformClick()
                                                 End Sub)
            Ui.Run(Sub() Opened(Of frmGoodBarCodes)().btnInsert.PerformClick())
            Ui.Run(Sub()
                       Dim l = Opened(Of frmGoodBarCodes)()
                       shown = l.dgv.RowCount
                       SelectOnly(l.dgv, RowOf(l.dgv, "BarCode", c1))
                       l.btnDelete.PerformClick()
                   End Sub)
        Finally
            CloseAll(Of frmGoodBarCodes)()
            CloseAll(Of frmGood)()
        End Try
        Assert.True(gated)
        Assert.Equal(2, shown)
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("این کد قبلا برای کالای زیر تعریف شده است"))
        Assert.Equal(c2, CStr(Q("select BarCode from BarCode where GID=@p0", gid)))
        Assert.Equal(1, CInt(Q("select count(*) from BarCode where GID=@p0", gid)))
    End Sub

    ''' <summary>
    ''' J42: label printing is refused from the ribbon in the demo (licence); behind the check the
    ''' printer loads the stocked goods and prints one label per unit, with the barcode of the
    ''' good's code drawn as bars (type 2) or as the whole picture with the number (type 1).
    ''' </summary>
    <Fact>
    Public Sub J42_BarcodeLabelsRefusedInDemoAndPrintedBehindTheCheck()
        Dim d = StockData.Value
        Dim code = CStr(Q("select Code from Good where ID=@p0", d.V))
        Ui.Run(Sub() ProgramFixture.Main.rmnuBCPrint.PerformClick())
        Assert.Single(Ui.Messages)
        Assert.False(Ui.Run(Function() Application.OpenForms.OfType(Of frmBarCodePrinter)().Any()))

        Dim labels As New List(Of DataTable), pictures As New List(Of Bitmap)
        Try
            Ui.Run(Sub()
                       Dim p As New frmBarCodePrinter With {.MdiParent = ProgramFixture.Main}
                       p.Show()
                       p.btnGoods.PerformClick()
                       For Each r In p.dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(x) CStr(x.Cells("ID").Value) <> code).ToArray()
                           p.dgv.Rows.Remove(r)
                       Next
                       For Each rb In {p.RBtype2, p.RBtype1}
                           rb.Checked = True
                           p.btnPrint.PerformClick()
                           labels.Add(DirectCast(Application.OpenForms.OfType(Of frmCReporting)().Last().dgv.DataSource, DataTable))
                       Next
                       ' The pictures the two label types drew for the report.
                       pictures.Add(New Bitmap(Forms.frmBarCodeGenerator.pbxBarCode.Image))
                       pictures.Add(New Bitmap(Forms.frmBarCodeGenerator2.pbxBarCode.Image))
                   End Sub)
        Finally
            CloseAll(Of frmCReporting)()
            CloseAll(Of frmBarCodePrinter)()
        End Try
        For Each t In labels
            ' V's stock is 10: ten labels of V.
            Assert.Equal(10, t.Rows.Count)
            Assert.Equal(d.VName, CStr(t.Rows(0)("GName")))
        Next
        Dim heights As New List(Of Integer)
        For Each bmp In pictures
            Dim dark = Enumerable.Range(0, bmp.Width).Count(Function(x) bmp.GetPixel(x, 2).GetBrightness() < 0.5)
            Assert.InRange(dark, 10, bmp.Width - 10)
            heights.Add(bmp.Height)
        Next
        Assert.True(heights(1) > heights(0))
    End Sub

    ''' <summary>J43: the bulk change raises the chosen price of one group's goods, by percent and by an amount.</summary>
    <Fact>
    Public Sub J43_BulkPriceChangeRaisesTheChosenPriceOfAGroup()
        EnsurePart()
        Dim grp = Uniq("گروه قیمت ")
        Q("insert into GGroups(GGName,Description) values(@p0,'')", grp)
        Dim inGroup = NewGood(Uniq("عضو "), "1000", group:=grp)
        Dim outside = NewGood(Uniq("بیرون "), "1000")
        Try
            Ui.Run(Sub() GoodsList())
            For Each change In {New Object() {1, "10"}, New Object() {0, "50"}}
                Ui.OnShown(Of frmGroupUpdate)(Sub(f)
                                                  f.cboGGName.SelectedIndex = f.cboGGName.FindStringExact(grp)
                                                  f.cboFi.SelectedIndex = 0
                                                  f.cboStatus.SelectedIndex = CInt(change(0))
                                                  f.txtAmount.Text = CStr(change(1))
                                                  f.btnOK.PerformClick()
                                                  f.btnCancel.PerformClick()
                                              End Sub)
                Ui.Run(Sub() Opened(Of frmGood)().btnGroupUpdate.PerformClick())
            Next
        Finally
            CloseAll(Of frmGood)()
        End Try
        Assert.Equal({"عملیات با موفقیت انجام شد", "عملیات با موفقیت انجام شد"}, Ui.Messages.ToArray())
        Assert.Equal(1150.0, CDbl(Q("select Fi1 from Good where ID=@p0", inGroup)))
        Assert.Equal(1000.0, CDbl(Q("select Fi1 from Good where ID=@p0", outside)))
    End Sub

    ''' <summary>J44: a good's stock history from the list (double-click): opening, purchase, sale, running balance, print.</summary>
    <Fact>
    Public Sub J44_StockHistoryRunsTheBalanceAndPrints()
        Dim d = StockData.Value
        Dim rows As New List(Of String), printed As Integer
        Try
            Ui.Run(Sub()
                       Dim g = GoodsList()
                       Dim r = RowOf(g.dgv, "Gname", d.VName)
                       SelectOnly(g.dgv, r)
                       DoubleClickRow(g.dgv, r.Index)
                       Dim h = Opened(Of frmGHistory)()
                       h.chkTemp.Checked = False
                       h.btnOK.PerformClick()
                       For Each x As DataGridViewRow In h.dgv.Rows
                           rows.Add(x.Cells("Factor").Value & " " & x.Cells("Tedad").Value & " " & x.Cells("Mojoodi").Value)
                       Next
                       h.mnuAllRows.PerformClick()
                       printed = Opened(Of frmCReporting)().dgv.Rows.Count
                   End Sub)
        Finally
            CloseAll(Of frmCReporting)()
            CloseAll(Of frmGHistory)()
            CloseAll(Of frmGood)()
        End Try
        Assert.Equal({"موجودي از قبل 0 0", "خرید 8 8", "خرید 6 14", "فروش -4 10"}, rows.ToArray())
        Assert.Equal(4, printed)
    End Sub

    ''' <summary>J45: stock by goods property from the ribbon: one good's stock per property value.</summary>
    <Fact>
    Public Sub J45_StockByPropertySumsEachValue()
        Dim d = StockData.Value
        Dim rows As New List(Of String)
        Dim code = CLng(Q("select Code from Good where ID=@p0", d.S))
        Try
            Ui.Run(Sub()
                       ProgramFixture.Main.rmnuGHistory.PerformClick()
                       Dim h = Opened(Of frmPropHistory)()
                       h.cboGName.SelectedValue = code
                       h.btnOK.PerformClick()
                       For Each x As DataGridViewRow In h.dgv.Rows
                           rows.Add(x.Cells("Prop1").Value & " " & x.Cells("Tedad").Value)
                       Next
                   End Sub)
        Finally
            CloseAll(Of frmPropHistory)()
        End Try
        rows.Sort()
        Assert.Equal({"آبی 4", "قرمز 5"}, rows.ToArray())
    End Sub

    ''' <summary>J46: slow-moving goods from the ribbon: goods not sold in the period, with their stock.</summary>
    <Fact>
    Public Sub J46_SlowMovingListsGoodsNotSold()
        Dim d = StockData.Value
        Dim listed As New List(Of String)
        Try
            Ui.Run(Sub()
                       ProgramFixture.Main.rmnuInActive.PerformClick()
                       Dim h = Opened(Of frmInActive)()
                       h.chkQuantity.Checked = True
                       h.btnOK.PerformClick()
                       For Each x As DataGridViewRow In h.dgv.Rows
                           listed.Add(x.Cells("GName").Value & " " & x.Cells("Quantity").Value)
                       Next
                   End Sub)
        Finally
            CloseAll(Of frmInActive)()
        End Try
        Assert.Contains(d.NName & " 0", listed)
        Assert.DoesNotContain(listed, Function(x) x.StartsWith(d.SName) OrElse x.StartsWith(d.VName))
    End Sub

    ''' <summary>
    ''' J47: the category list opens from the ribbon and a new category is refused in the demo
    ''' (licence); behind the check a quick-sale button of a category is linked to a good and
    ''' unlinked again.
    ''' </summary>
    <Fact>
    Public Sub J47_CategoryRefusedInDemoAndQuickButtonLinked()
        Dim gid = NewGood(Uniq("دکمه ای "))
        Dim gname = CStr(Q("select GName from Good where ID=@p0", gid))
        Dim before = CInt(Q("select count(*) from GCategory"))
        Try
            Ui.Run(Sub() ProgramFixture.Main.rmnuCategory.PerformClick())
            Ui.OnShown(Of frmCategoryInsert)(Sub(f)
                                                 f.txtCName.Text = Uniq("دسته ")
                                                 f.btnOK.PerformClick()
                                                 f.btnCancel.PerformClick()
                                             End Sub)
            Ui.Run(Sub() Opened(Of frmCategory)().btnInsert.PerformClick())
        Finally
            CloseAll(Of frmCategory)()
        End Try
        Assert.StartsWith(".برای استفاده از این امکان باید بسته مخصوص به آن را خریداری کنید", Ui.Messages.Single())
        Assert.Equal(before, CInt(Q("select count(*) from GCategory")))

        Q("insert into GCategory(CName,Color) values(@p0,@p1)", Uniq("دسته "), Color.Green.ToArgb().ToString())
        Q("insert into GButton(CID,GID) values(@p0,0)", Q("select max(ID) from GCategory"))
        Dim button = CStr(Q("select max(ID) from GButton"))
        Dim linked, unlinked As Object
        Try
            Ui.Run(Sub()
                       Forms.frmGoodInvoice.MeIni(button)
                       Dim l = Opened(Of frmGoodInvoice)()
                       Dim r = RowOf(l.dgv, "GName", gname)
                       SelectOnly(l.dgv, r)
                       DoubleClickRow(l.dgv, r.Index)
                   End Sub)
            linked = Q("select GID from GButton where ID=@p0", button)
            Ui.Run(Sub()
                       Forms.frmGoodInvoice.MeIni(button)
                       Opened(Of frmGoodInvoice)().Button1.PerformClick()
                   End Sub)
            unlinked = Q("select GID from GButton where ID=@p0", button)
        Finally
            CloseAll(Of frmGoodInvoice)()
            ' The goods picker wrote to the invoice screen's default instance: it goes with it.
            Ui.Run(Sub() Forms.frmInVoiceFF2 = Nothing)
        End Try
        Assert.Equal(gid, CLng(linked))
        Assert.Equal(0L, CLng(unlinked))
    End Sub
#End Region

#Region "Rules and error paths"
    ''' <summary>A good's code, special code and name are each unique; units and price bounds are checked.</summary>
    <Fact>
    Public Sub GoodInsertRefusesRepeatsAndBadUnitsOrBounds()
        Dim first = Uniq("یکتا ")
        NewGood(first)
        Q("update Good set SpecialCode=@p0 where GName=@p1", first & "-sc", first)
        Dim code = CStr(Q("select Code from Good where GName=@p0", first))
        Dim fresh = Uniq("تازه ")
        Dim nextCode = CStr(CLng(Q("select max(Code) from Good")) + 1)
        Ui.OnShown(Of frmGoodInsert)(Sub(f)
                                         Dim tries As New List(Of Action) From {
                                             Sub() f.txtCode.Text = code,
                                             Sub() f.txtSpecialCode.Text = first & "-sc",
                                             Sub() f.txtGName.Text = first,
                                             Sub() f.txtRatio.Text = "0",
                                             Sub()
                                                 f.txtMinFee.Text = "200"
                                                 f.txtMaxFee.Text = "100"
                                             End Sub}
                                         For Each t In tries
                                             f.txtCode.Text = nextCode
                                             f.txtSpecialCode.Text = ""
                                             f.txtGName.Text = fresh
                                             f.txtRatio.Text = "1"
                                             f.txtMinFee.Text = ""
                                             f.txtMaxFee.Text = ""
                                             t()
                                             f.btnOK.PerformClick()
                                         Next
                                         f.btnClose.PerformClick()
                                     End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuGInsert.PerformClick())
        Assert.Equal({"کد کالا وارد شده تکراری است", "کد ویژه وارد شده تکراری است", "کالایی با این نام قبلا تعریف شده است",
                      "نسبت واحد باید حداقل 1 باشد", "حداقل قیمت از حداکثر قیمت بیشتر است"}, Ui.Messages.ToArray())
        Assert.Equal(0, CInt(Q("select count(*) from Good where GName=@p0", fresh)))
    End Sub

    ''' <summary>
    ''' Stock counts locked (final) invoices only unless temporary ones are asked for; the order
    ''' point list keeps goods at or below their order point; value uses the latest purchases first.
    ''' </summary>
    <Fact>
    Public Sub StockCountsFinalInvoicesAndOrderPointKeepsLowGoods()
        Dim d = StockData.Value
        Dim final, withTemp, value As Object, low As New List(Of String)
        Try
            Ui.Run(Sub()
                       Dim g = GoodsList(rial:=True)
                       final = RowOf(g.dgv, "Gname", d.SName).Cells("Quantity").Value
                       value = RowOf(g.dgv, "Gname", d.VName).Cells("Rial").Value
                       g = GoodsList(temp:=True)
                       withTemp = RowOf(g.dgv, "Gname", d.SName).Cells("Quantity").Value
                       g = GoodsList(orderPoint:=True)
                       low = g.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Gname").Value)).ToList()
                   End Sub)
        Finally
            CloseAll(Of frmGood)()
        End Try
        Assert.Equal(11.0, CDbl(final))
        Assert.Equal(9.0, CDbl(withTemp))
        ' V: 10 in stock, the newest 6 at 100 and 4 of the older 8 at 90.
        Assert.Equal(960.0, CDbl(value))
        Assert.Contains(d.SName, low)
        Assert.DoesNotContain(d.VName, low)
        Assert.DoesNotContain(d.NName, low)
    End Sub

    ''' <summary>The list's status and kind boxes: unchecking both of a pair rechecks the other; inactive goods show alone.</summary>
    <Fact>
    Public Sub GoodsFilterKeepsOneStatusAndShowsInactiveAlone()
        Dim active = NewGood(Uniq("فعال "))
        Dim sleeping = NewGood(Uniq("غیرفعال "))
        Q("update Good set Active=0 where ID=@p0", sleeping)
        Dim names As New List(Of String), rechecked As Boolean
        Try
            Ui.Run(Sub()
                       Dim g = GoodsList()
                       g.btnFilter.PerformClick()
                       g.chkActive.Checked = False
                       g.btnOK.PerformClick()
                       names = g.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("ID").Value)).ToList()
                       g.chkInActive.Checked = False
                       g.chkWS.Checked = False
                       g.chkOS.Checked = False
                       rechecked = g.chkActive.Checked AndAlso g.chkWS.Checked
                   End Sub)
        Finally
            CloseAll(Of frmGood)()
        End Try
        Assert.Contains(CStr(sleeping), names)
        Assert.DoesNotContain(CStr(active), names)
        Assert.True(rechecked)
    End Sub

    ''' <summary>A warehouse's invoice number range must run upwards and start above 0.</summary>
    <Fact>
    Public Sub WarehouseRangeMustRunUpwards()
        Dim sid = EnsureStorage()
        Try
            Ui.Run(Sub() ProgramFixture.Main.rmnuStorage.PerformClick())
            Ui.OnShown(Of frmStInsert)(Sub(f)
                                           For Each range In {({"500", "100"}), ({"0", "100"})}
                                               f.txtInvCodeFrom.Text = range(0)
                                               f.txtInvCodeTo.Text = range(1)
                                               f.btnOK.PerformClick()
                                           Next
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub()
                       Dim l = Opened(Of frmStorage)()
                       SelectOnly(l.dgv, RowOf(l.dgv, "ID", CStr(sid)))
                       l.btnUpdate.PerformClick()
                   End Sub)
        Finally
            CloseAll(Of frmStorage)()
        End Try
        Assert.Equal({"محدوده شماره فاکتور صحیح نیست", "محدوده شماره فاکتور صحیح نیست"}, Ui.Messages.ToArray())
        Assert.NotEqual(500L, CLng(Q("select InvCodeFrom from Storage where ID=@p0", sid)))
    End Sub

    ''' <summary>The goods import takes only the file's faultless rows: a repeated name or a bad price keeps a row out.</summary>
    <Fact>
    Public Sub GoodsImportTakesOnlyFaultlessRows()
        EnsurePart()
        Dim known = NewGood(Uniq("موجود "))
        Dim knownName = CStr(Q("select GName from Good where ID=@p0", known))
        Dim ok1 = Uniq("وارداتی "), ok2 = Uniq("وارداتی "), bad = Uniq("بدقیمت ")
        Dim csv = Path.Combine(Path.GetTempPath(), Uniq("goods") & ".csv")
        File.WriteAllLines(csv, {",{0},عدد,100,150,".Replace("{0}", ok1), ",{0},عدد,100,150,".Replace("{0}", knownName),
                                     ",{0},عدد,x,150,".Replace("{0}", bad), ",{0},کیلو,200,250,یادداشت".Replace("{0}", ok2)})
        Dim faults As New List(Of String)
        Try
            Ui.OnShown(Of frmImport)(Sub(f)
                                         f.chkHeader.Checked = False
                                         f.txtPath.Text = csv
                                         f.btnLoad.PerformClick()
                                         For Each r As DataGridViewRow In f.dgv.Rows
                                             faults.Add(CStr(r.Cells("Status").Value))
                                         Next
                                         f.btnOK.PerformClick()
                                     End Sub)
            Ui.Run(Sub() GoodsList().btnImport.PerformClick())
        Finally
            CloseAll(Of frmGood)()
            File.Delete(csv)
        End Try
        Assert.Equal({"", "نام تکراری است", "قیمت نامعتبر است", ""}, faults.ToArray())
        Assert.Contains("2 کالا ثبت شد", Ui.Messages)
        Assert.Equal(250.0, CDbl(Q("select Fi1 from Good where GName=@p0", ok2)))
        Assert.Equal(0, CInt(Q("select count(*) from Good where GName=@p0", bad)))
    End Sub
#End Region
End Class
