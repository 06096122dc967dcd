Imports System.Data.SqlClient
Imports Accounting

''' <summary>J73-J80: expenses and incomes, their types, fixed assets and their types, rentals, repair receipts.</summary>
<Collection("Program")>
Public Class ExpenseAssetTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

    ''' <summary>A short text no other test or run uses.</summary>
    Private Shared Function U() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>
    ''' The program's messages, less those of Mono's registry under the test host (the registry
    ''' key is named after the host's folder, which Mono cannot open).
    ''' </summary>
    Private Shared Function Said() As String()
        Return Ui.Messages.Where(Function(m) Not m.StartsWith("Could not get root for dir")).ToArray()
    End Function

    ''' <summary>The rows of the report view a print just opened; the view is closed.</summary>
    Private Shared Function PrintedRows(name As String) As Integer
        Dim view = Application.OpenForms.OfType(Of frmCReporting)().Last()
        Assert.Equal("گزارش " & name, view.Text)
        PrintedRows = view.dgv.Rows.Count
        view.Close()
    End Function

    Private Shared Sub SelectRow(dgv As DataGridView, col As String, value As Object)
        Dim r = dgv.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells(col).Value) = CStr(value))
        dgv.ClearSelection()
        r.Selected = True
        dgv.CurrentCell = r.Cells(r.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible).ColumnIndex)
    End Sub

    ''' <summary>The first department: with the demo licence expenses go only there (stpHazineh).</summary>
    Private Shared Function FirstPart() As Long
        If CLng(Scalar("select count(ID) from Part")) = 0 Then Scalar("insert into Part(Code,PtName,Description) values(1,@p0,'')", "بخش مرکزی")
        Return CLng(Scalar("select min(ID) from Part"))
    End Function

    Private Shared Function NewHType(name As String) As Long
        Scalar("insert into HType(Code,HName,Description) values((select isnull(max(Code),0)+1 from HType),@p0,'')", name)
        Return CLng(Scalar("select ID from HType where HName=@p0", name))
    End Function

    Private Shared Function NewFrType(name As String) As Long
        Scalar("insert into FrType(FrName,Description) values(@p0,'')", name)
        Return CLng(Scalar("select ID from FrType where FrName=@p0", name))
    End Function

    ''' <summary>An expense (or income) entered from the ribbon; the voucher's payment side is left empty unless given.</summary>
    Private Shared Sub EnterHazineh(htid As Long, income As Boolean, amount As String, person As String, desc As String, Optional voucher As Action(Of frmDocInsert) = Nothing)
        Dim part = FirstPart()
        Ui.OnShown(Of frmHInsert)(Sub(f)
                                      f.cboHName.SelectedValue = htid
                                      f.cboAmaliat.SelectedIndex = If(income, 1, 0)
                                      f.txtAmount.Text = amount
                                      f.cboPtName.SelectedValue = part
                                      f.cboPName.Text = person
                                      f.txtDescription.Text = desc
                                      f.btnOK.PerformClick()
                                  End Sub)
        Ui.OnShown(Of frmDocInsert)(If(voucher, Sub(f) f.btnClose.PerformClick()))
        Ui.Run(Sub() ProgramFixture.Main.rmnuHInsert.PerformClick())
    End Sub

    ' ---- J75 -------------------------------------------------------------------------------------

    <Fact>
    Public Sub J75_TypesEnteredFromRibbonAndEditedFromList()
        Dim a = "آب " & U(), b = "خدمات " & U()
        Ui.OnShown(Of frmHTInsert)(Sub(f)
                                       f.txtHName.Text = a
                                       f.btnOK.PerformClick()
                                       f.txtHName.Text = b
                                       f.txtDescription.Text = "درآمد"
                                       f.btnOK.PerformClick()
                                       f.btnCancel.PerformClick()
                                   End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuHTInsert.PerformClick())
        Assert.Equal(1, CInt(Scalar("select count(ID) from HType where HName=@p0", a)))
        Assert.Equal("درآمد", CStr(Scalar("select Description from HType where HName=@p0", b)))

        Ui.Run(Sub() ProgramFixture.Main.rmnuHType.PerformClick())
        Dim lst = Opened(Of frmHType)()
        Ui.OnShown(Of frmHTInsert)(Sub(f)
                                       f.txtHName.Text = a & " شهری"
                                       f.btnOK.PerformClick()
                                   End Sub)
        Ui.Run(Sub()
                   SelectRow(lst.dgv, "HName", a)
                   lst.btnUpdate.PerformClick()
               End Sub)
        Assert.Equal(1, CInt(Scalar("select count(ID) from HType where HName=@p0", a & " شهری")))
        Ui.Run(Sub()
                   Assert.Contains(lst.dgv.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("HName").Value) = a & " شهری")
                   lst.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub J75_TypeRefusesRepeatedNameAndCode()
        Dim a = "اجاره " & U()
        NewHType(a)
        Dim code = CLng(Scalar("select Code from HType where HName=@p0", a))
        Ui.OnShown(Of frmHTInsert)(Sub(f)
                                       f.txtHName.Text = a
                                       f.btnOK.PerformClick()
                                       f.txtHName.Text = a & "2"
                                       f.txtCode.Text = code
                                       f.btnOK.PerformClick()
                                       f.btnCancel.PerformClick()
                                   End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuHTInsert.PerformClick())
        Assert.Equal({"این نوع هزینه/درآمد قبلا تعریف شده است", "کد وارد شده تکراری است"}, Said())
        Assert.Equal(1, CInt(Scalar("select count(ID) from HType where HName like @p0", a & "%")))
    End Sub

    ' ---- J73 / J74 -------------------------------------------------------------------------------

    <Fact>
    Public Sub J73_ExpenseAndIncomeRecordedFromRibbon()
        Dim ht = NewHType("برق " & U())
        Dim d1 = "قبض " & U(), d2 = "فروش ضایعات " & U()
        EnterHazineh(ht, False, "12000", "شرکت برق", d1)
        EnterHazineh(ht, True, "5000", "خریدار", d2)
        Assert.Equal(12000.0, CDbl(Scalar("select Amount from Hazineh where Description=@p0", d1)))
        Assert.Equal(-5000.0, CDbl(Scalar("select Amount from Hazineh where Description=@p0", d2)))
        ' Each is a document of its own whose kind is the type, linked through SHistory.
        Assert.Equal(ht, CLng(Scalar("select Sanad.DID from Sanad inner join Hazineh on Hazineh.SanadID=Sanad.ID where Hazineh.Description=@p0", d1)))
        Assert.Equal(1, CInt(Scalar("select count(SHistory.ID) from SHistory inner join Hazineh on SHistory.HID=Hazineh.ID where Hazineh.Description=@p0", d2)))
        Assert.Equal("شرکت برق", CStr(Scalar("select PName from Hazineh where Description=@p0", d1)))
    End Sub

    <Fact>
    Public Sub J73_ExpenseRefusedWithoutTypeOrAmount()
        FirstPart()
        Dim ht = NewHType("تلفن " & U())
        Dim before = CLng(Scalar("select count(ID) from Sanad"))
        Ui.OnShown(Of frmHInsert)(Sub(f)
                                      f.cboHName.SelectedIndex = -1
                                      f.txtAmount.Text = "1000"
                                      f.btnOK.PerformClick()
                                      f.cboHName.SelectedValue = ht
                                      f.txtAmount.Text = "0"
                                      f.btnOK.PerformClick()
                                      f.btnClose.PerformClick()
                                  End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuHInsert.PerformClick())
        Assert.Equal({"نوع هزینه/درآمد انتخاب نشده است", "مبلغ وارد شده مساوي صفر است"}, Said())
        Assert.Equal(before, CLng(Scalar("select count(ID) from Sanad")))
    End Sub

    <Fact>
    Public Sub J73_ExpenseOutsideFirstDepartmentRefusedUnderDemoAndItsDocumentRemoved()
        FirstPart()
        Dim other = "بخش " & U()
        Scalar("insert into Part(Code,PtName,Description) values(99,@p0,'')", other)
        Dim ht = NewHType("پست " & U())
        Dim d = "ارسال " & U()
        Ui.OnShown(Of frmHInsert)(Sub(f)
                                      f.cboHName.SelectedValue = ht
                                      f.txtAmount.Text = "3000"
                                      f.cboPtName.Text = other
                                      f.txtDescription.Text = d
                                      f.btnOK.PerformClick()
                                      f.btnClose.PerformClick()
                                  End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuHInsert.PerformClick())
        Assert.Equal({"امكان وارد نمودن اطلاعات در اين بخش وجود ندارد"}, Said())
        Assert.Equal(0, CInt(Scalar("select count(ID) from Sanad where Description=@p0", d)))
    End Sub

    <Fact>
    Public Sub J74_ListFiltersEditsAndDeletes()
        Dim ht = NewHType("نظافت " & U())
        Dim d = "نظافت دفتر " & U()
        EnterHazineh(ht, False, "7000", "پیمانکار", d)
        Dim id = CLng(Scalar("select ID from Hazineh where Description=@p0", d))

        Ui.Run(Sub() ProgramFixture.Main.rmnuHHistory.PerformClick())
        Dim lst = Opened(Of frmHazineh)()
        Ui.Run(Sub()
                   lst.btnFilter.PerformClick()
                   lst.cboHName.SelectedValue = ht
                   lst.btnOK.PerformClick()
                   Assert.Equal(1, lst.dgv.RowCount)
                   ' The list shows an expense negative.
                   Assert.Equal(-7000.0, CDbl(lst.dgv.Rows(0).Cells("Amount").Value))
                   lst.mnuAllRows.PerformClick()
                   Assert.Equal(1, PrintedRows("hzn"))
               End Sub)

        ' Edit: the form opens with the row's values; the amount is changed.
        Dim shownAmount As String = Nothing
        Ui.OnShown(Of frmHInsert)(Sub(f)
                                      shownAmount = f.txtAmount.Text
                                      f.txtAmount.Text = "9500"
                                      f.btnOK.PerformClick()
                                  End Sub)
        Ui.OnShown(Of frmDocInsert)(Sub(f) f.btnClose.PerformClick())
        Ui.Run(Sub()
                   SelectRow(lst.dgv, "ID", id)
                   lst.btnUpdate.PerformClick()
               End Sub)
        Assert.Equal("7,000", shownAmount)
        Assert.Equal(9500.0, CDbl(Scalar("select Amount from Hazineh where ID=@p0", id)))
        Ui.Run(Sub() Assert.Equal(-9500.0, CDbl(lst.dgv.Rows(0).Cells("Amount").Value)))

        ' Delete removes the document.
        Dim sanad = CLng(Scalar("select SanadID from Hazineh where ID=@p0", id))
        Ui.Run(Sub()
                   SelectRow(lst.dgv, "ID", id)
                   lst.btnDelete.PerformClick()
                   Assert.Equal(0, lst.dgv.RowCount)
                   lst.Close()
               End Sub)
        Assert.Equal(0, CInt(Scalar("select count(ID) from Sanad where ID=@p0", sanad)))
        ' Its expense row and journal rows go with it.
        Assert.Equal(0, CInt(Scalar("select (select count(ID) from Hazineh where SanadID=@p0)+(select count(ID) from SHistory where SanadID=@p0)", sanad)))
    End Sub

    ''' <summary>
    ''' An expense raised from the list's Edit opens its voucher with the change still to
    ''' pay; paying it settles the voucher and the document's rows follow.
    ''' </summary>
    <Fact>
    Public Sub J74_EditedExpenseOpensItsVoucherWithTheChange()
        Dim ht = NewHType("اجاره " & U()), d = "اجاره مغازه " & U()
        Dim cash = Ui.Run(Function() stpCash(Enums.TriAction.Insert, 0, "صندوق " & U(), "", 0, False))
        EnterHazineh(ht, False, "1200000", "موجر", d, Sub(v)
                                                          TreasuryTests.CashRow(v, cash, True, 1200000)
                                                          v.btnOK.PerformClick()
                                                      End Sub)
        Dim id = CLng(Scalar("select ID from Hazineh where Description=@p0", d))
        Ui.Run(Sub() ProgramFixture.Main.rmnuHHistory.PerformClick())
        Dim lst = Opened(Of frmHazineh)()
        Dim shown As String = Nothing
        Ui.OnShown(Of frmHInsert)(Sub(f)
                                      f.txtAmount.Text = "1300000"
                                      f.btnOK.PerformClick()
                                  End Sub)
        Ui.OnShown(Of frmDocInsert)(Sub(v)
                                        shown = v.txtMandeh.Text
                                        TreasuryTests.CashRow(v, cash, True, 100000)
                                        shown &= "|" & v.txtMandeh.Text
                                        v.btnOK.PerformClick()
                                    End Sub)
        Ui.Run(Sub()
                   lst.btnFilter.PerformClick()
                   lst.cboHName.SelectedValue = ht
                   lst.btnOK.PerformClick()
                   SelectRow(lst.dgv, "ID", id)
                   lst.btnUpdate.PerformClick()
                   lst.Close()
               End Sub)
        Assert.Equal("100,000|0", shown)
        Dim sanad = CLng(Scalar("select SanadID from Hazineh where ID=@p0", id))
        Assert.Equal(1300000.0, CDbl(Scalar("select Amount from Hazineh where ID=@p0", id)))
        Assert.Equal(-1300000.0, CDbl(Scalar("select sum(Amount) from CHistory where SanadID=@p0", sanad)))
        Assert.Empty(Said())
    End Sub

    <Fact>
    Public Sub J74_LockedExpenseDocumentIsNotDeleted()
        Dim ht = NewHType("بیمه " & U())
        Dim d = "بیمه نامه " & U()
        EnterHazineh(ht, False, "8000", "بیمه", d)
        Scalar("update Sanad set Lock=1 where ID=(select SanadID from Hazineh where Description=@p0)", d)
        Ui.Reset()
        Ui.Run(Sub() ProgramFixture.Main.rmnuHHistory.PerformClick())
        Dim lst = Opened(Of frmHazineh)()
        Ui.Run(Sub()
                   lst.btnFilter.PerformClick()
                   lst.cboHName.SelectedValue = ht
                   lst.btnOK.PerformClick()
                   lst.dgv.Rows(0).Selected = True
                   lst.btnDelete.PerformClick()
                   Assert.Equal(1, lst.dgv.RowCount)
                   lst.Close()
               End Sub)
        Assert.StartsWith("امکان اصلاح/حذف این سند وجود ندارد", Said().Single())
        Assert.Equal(1, CInt(Scalar("select count(Sanad.ID) from Sanad inner join Hazineh on Hazineh.SanadID=Sanad.ID where Hazineh.Description=@p0", d)))
    End Sub

    ' ---- J78 / J76 / J77 -------------------------------------------------------------------------

    <Fact>
    Public Sub J78_AssetTypesEnteredFromRibbonEditedAndDeletedFromList()
        Dim a = "میز " & U(), b = "صندلی " & U()
        Ui.OnShown(Of frmFTInsert)(Sub(f)
                                       f.txtFrName.Text = a
                                       f.btnOK.PerformClick()
                                       f.txtFrName.Text = b
                                       f.txtDescription.Text = "چوبی"
                                       f.btnOK.PerformClick()
                                       f.btnCancel.PerformClick()
                                   End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuFTInsert.PerformClick())
        Assert.Equal(1, CInt(Scalar("select count(ID) from FrType where FrName=@p0", a)))
        Assert.Equal("چوبی", CStr(Scalar("select Description from FrType where FrName=@p0", b)))

        Ui.Run(Sub() ProgramFixture.Main.rmnuFrType.PerformClick())
        Dim lst = Opened(Of frmFrType)()
        Dim shown As String = Nothing
        Ui.OnShown(Of frmFTInsert)(Sub(f)
                                       shown = f.txtFrName.Text
                                       f.txtFrName.Text = a & " اداری"
                                       f.btnOK.PerformClick()
                                   End Sub)
        Ui.Run(Sub()
                   SelectRow(lst.dgv, "FrName", a)
                   lst.btnUpdate.PerformClick()
               End Sub)
        Assert.Equal(a, shown)
        Assert.Equal(1, CInt(Scalar("select count(ID) from FrType where FrName=@p0", a & " اداری")))

        Ui.Run(Sub()
                   SelectRow(lst.dgv, "FrName", b)
                   lst.btnDelete.PerformClick()
                   Assert.DoesNotContain(lst.dgv.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("FrName").Value) = b)
                   Assert.Contains(lst.dgv.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("FrName").Value) = a & " اداری")
                   lst.Close()
               End Sub)
        Assert.Equal(0, CInt(Scalar("select count(ID) from FrType where FrName=@p0", b)))
    End Sub

    <Fact>
    Public Sub J78_AssetTypeRefusesRepeatedNameAndKeepsTypeInUse()
        Dim a = "رایانه " & U()
        Dim ft = NewFrType(a)
        Scalar("insert into Sanad(DID) values(-7); insert into Furniture(SanadID,PID,PName,Amount,Disposed,Description,FTID,Code,Quantity) values(SCOPE_IDENTITY(),0,'',1,0,'',@p0,0,1)", ft)
        Ui.OnShown(Of frmFTInsert)(Sub(f)
                                       f.txtFrName.Text = a
                                       f.btnOK.PerformClick()
                                       f.btnCancel.PerformClick()
                                   End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuFTInsert.PerformClick())
        Ui.Run(Sub() ProgramFixture.Main.rmnuFrType.PerformClick())
        Dim lst = Opened(Of frmFrType)()
        Ui.Run(Sub()
                   SelectRow(lst.dgv, "FrName", a)
                   lst.btnDelete.PerformClick()
                   lst.Close()
               End Sub)
        Assert.Equal("این نوع اموال قبلا تعریف شده است", Said()(0))
        Assert.StartsWith("امکان حذف این نوع اموال وجود ندارد", Said()(1))
        Assert.Equal(1, CInt(Scalar("select count(ID) from FrType where FrName=@p0", a)))
    End Sub

    ''' <summary>A fixed asset entered from the ribbon; the voucher's payment side is left empty.</summary>
    Private Shared Function EnterAsset(ftid As Long, quantity As String, amount As String, person As String, desc As String) As Long
        Dim code As Long
        Ui.OnShown(Of frmFrInsert)(Sub(f)
                                       f.cboFrName.SelectedValue = ftid
                                       code = CLng(f.txtCode.Text)
                                       f.txtQuantity.Text = quantity
                                       f.txtAmount.Text = amount
                                       f.cboPName.Text = person
                                       f.txtDescription.Text = desc
                                       f.btnOK.PerformClick()
                                   End Sub)
        Ui.OnShown(Of frmDocInsert)(Sub(f) f.btnClose.PerformClick())
        Ui.Run(Sub() ProgramFixture.Main.rmnuFrInsert.PerformClick())
        Return code
    End Function

    <Fact>
    Public Sub J76_AssetsRecordedFromRibbon()
        Dim ft = NewFrType("قفسه " & U())
        Dim d1 = "قفسه انبار " & U(), d2 = "قفسه فروشگاه " & U()
        Dim c1 = EnterAsset(ft, "3", "450000", "نجاری", d1)
        Dim c2 = EnterAsset(ft, "1", "90000", "", d2)
        Assert.Equal(c1 + 1, c2)
        Assert.Equal(450000.0, CDbl(Scalar("select Amount from Furniture where Code=@p0", c1)))
        Assert.Equal(3.0, CDbl(Scalar("select Quantity from Furniture where Code=@p0", c1)))
        Assert.Equal(d2, CStr(Scalar("select Description from Furniture where Code=@p0", c2)))
        ' Each asset is a document of its own (kind -7, assets), linked through SHistory.
        Assert.Equal(-7L, CLng(Scalar("select Sanad.DID from Sanad inner join Furniture on Furniture.SanadID=Sanad.ID where Furniture.Code=@p0", c1)))
        Assert.Equal(1, CInt(Scalar("select count(SHistory.ID) from SHistory inner join Furniture on SHistory.FrID=Furniture.ID where Furniture.Code=@p0", c2)))
    End Sub

    <Fact>
    Public Sub J76_AssetRefusedWithRepeatedCodeOrNoAmount()
        Dim ft = NewFrType("کولر " & U())
        Scalar("insert into Sanad(DID) values(-7); insert into Furniture(SanadID,PID,PName,Amount,Disposed,Description,FTID,Code,Quantity) values(SCOPE_IDENTITY(),0,'',1,0,'',@p0,(select isnull(max(Code),0)+1 from Furniture),1)", ft)
        Dim used = CLng(Scalar("select max(Code) from Furniture"))
        Dim before = CLng(Scalar("select count(ID) from Sanad"))
        Ui.OnShown(Of frmFrInsert)(Sub(f)
                                       f.cboFrName.SelectedValue = ft
                                       f.txtAmount.Text = "1000"
                                       f.txtCode.Text = used
                                       f.btnOK.PerformClick()
                                       f.txtCode.Text = used + 1
                                       f.txtAmount.Text = ""
                                       f.btnOK.PerformClick()
                                       f.btnClose.PerformClick()
                                   End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuFrInsert.PerformClick())
        Assert.Equal({"کد اموال وارد شده تکراری است", "مبلغ وارد شده مساوي صفر است"}, Said())
        Assert.Equal(before, CLng(Scalar("select count(ID) from Sanad")))
    End Sub

    <Fact>
    Public Sub J77_AssetListFiltersEditsAndDeletes()
        Dim ft = NewFrType("خودرو " & U())
        Dim code = EnterAsset(ft, "1", "2000000", "نمایندگی", "وانت " & U())

        Ui.Run(Sub() ProgramFixture.Main.rmnuFurniture.PerformClick())
        Dim lst = Opened(Of frmFurniture)()
        Ui.Run(Sub()
                   lst.btnFilter.PerformClick()
                   lst.chkFrName.Checked = True
                   lst.cboFrName.SelectedValue = ft
                   lst.btnOK.PerformClick()
                   Assert.Equal(1, lst.dgv.RowCount)
                   Assert.Equal(code, CLng(lst.dgv.Rows(0).Cells("Code").Value))
                   lst.mnuSelectedRows.PerformClick()
                   Assert.Equal(1, PrintedRows("frn"))
               End Sub)

        Dim shownAmount As String = Nothing
        Ui.OnShown(Of frmFrInsert)(Sub(f)
                                       shownAmount = f.txtAmount.Text
                                       f.txtAmount.Text = "1800000"
                                       f.btnOK.PerformClick()
                                   End Sub)
        Ui.OnShown(Of frmDocInsert)(Sub(f) f.btnClose.PerformClick())
        Ui.Run(Sub()
                   SelectRow(lst.dgv, "Code", code)
                   lst.btnUpdate.PerformClick()
               End Sub)
        Assert.Equal("2,000,000", shownAmount)
        Assert.Equal(1800000.0, CDbl(Scalar("select Amount from Furniture where Code=@p0", code)))
        Ui.Run(Sub() Assert.Equal("1,800,000", lst.txtSum.Text))

        Dim sanad = CLng(Scalar("select SanadID from Furniture where Code=@p0", code))
        Ui.Run(Sub()
                   SelectRow(lst.dgv, "Code", code)
                   lst.btnDelete.PerformClick()
                   Assert.Equal(0, lst.dgv.RowCount)
                   lst.Close()
               End Sub)
        Assert.Equal(0, CInt(Scalar("select count(ID) from Sanad where ID=@p0", sanad)))
        ' Its asset row goes with it, so its type is free to be deleted.
        Assert.Equal(0, CInt(Scalar("select (select count(ID) from Furniture where SanadID=@p0)+(select count(ID) from SHistory where SanadID=@p0)", sanad)))
    End Sub

    ' ---- J79 -------------------------------------------------------------------------------------

    <Fact>
    Public Sub J79_RentalsEnteredListedEditedAndDeleted()
        Dim o1 = "مالک " & U(), o2 = "مالک " & U()
        ' Licence-gated (position 7): opened behind the check.
        Dim ed = Ui.Run(Function()
                            Accounting.My.MyProject.Forms.frmRental.MeIni()
                            Return Accounting.My.MyProject.Forms.frmRental
                        End Function)
        Ui.Run(Sub()
                   ed.txtOwner.Text = o1 : ed.txtLodger.Text = "مستاجر الف" : ed.txtSIMNo.Text = "09120000001"
                   ed.btnOK.PerformClick()
                   ed.txtOwner.Text = o2 : ed.txtLodger.Text = "مستاجر ب"
                   ed.btnOK.PerformClick()
                   ed.btnClose.PerformClick()
               End Sub)
        Assert.Equal("09120000001", CStr(Scalar("select SIMNo from Rental where Owner=@p0", o1)))
        Assert.Equal("مستاجر ب", CStr(Scalar("select Lodger from Rental where Owner=@p0", o2)))

        Dim lst = Ui.Run(Function()
                             Accounting.My.MyProject.Forms.frmRentals.MeIni()
                             Return Accounting.My.MyProject.Forms.frmRentals
                         End Function)
        Ui.Run(Sub()
                   lst.btnFilter.PerformClick()
                   lst.chkOwner.Checked = True
                   lst.txtOwner.Text = o1
                   lst.btnOK.PerformClick()
                   Assert.Equal(1, lst.dgv.RowCount)
                   lst.btnUpdate.PerformClick()
               End Sub)
        ed = Opened(Of frmRental)()
        Ui.Run(Sub()
                   Assert.Equal(o1, ed.txtOwner.Text)
                   ed.txtLodger.Text = "مستاجر ج"
                   ed.btnOK.PerformClick()
                   Assert.False(ed.Visible)
                   Assert.Equal("مستاجر ج", CStr(lst.dgv.Rows(0).Cells("Lodger").Value))
                   lst.btnDelete.PerformClick()
                   Assert.Equal(0, lst.dgv.RowCount)
                   lst.Close()
               End Sub)
        Assert.Equal(0, CInt(Scalar("select count(ID) from Rental where Owner=@p0", o1)))
        Assert.Equal(1, CInt(Scalar("select count(ID) from Rental where Owner=@p0", o2)))
    End Sub

    <Fact>
    Public Sub J79_RentalRefusedWithoutOwnerOrLodger()
        Dim o = "مالک " & U()
        Dim ed = Ui.Run(Function()
                            Accounting.My.MyProject.Forms.frmRental.MeIni()
                            Return Accounting.My.MyProject.Forms.frmRental
                        End Function)
        Ui.Run(Sub()
                   ed.txtLodger.Text = "مستاجر"
                   ed.btnOK.PerformClick()
                   ed.txtOwner.Text = o : ed.txtLodger.Text = " "
                   ed.btnOK.PerformClick()
                   ed.btnClose.PerformClick()
               End Sub)
        Assert.Equal({"نام مالک وارد نشده است", "نام مستاجر وارد نشده است"}, Said())
        Assert.Equal(0, CInt(Scalar("select count(ID) from Rental where Owner=@p0", o)))
    End Sub

    ' ---- J80 -------------------------------------------------------------------------------------

    Private Shared Function NewGood(name As String) As Long
        Scalar("insert into Good(Code,GName,Active) values((select isnull(max(Code),0)+1 from Good),@p0,1)", name)
        Return CLng(Scalar("select Code from Good where GName=@p0", name))
    End Function

    <Fact>
    Public Sub J80_RepairReceiptsEnteredListedEditedAndDeleted()
        Dim g = NewGood("گوشی " & U())
        Dim s1 = "SN" & U(), s2 = "SN" & U()
        Dim c1 As Long
        Ui.OnShown(Of frmRcpInsert)(Sub(f)
                                        f.chkPrint.Checked = False
                                        c1 = CLng(f.txtCode.Text)
                                        f.cboPName.Text = "مشتری تعمیر"
                                        f.cboGName.SelectedValue = g
                                        f.txtSerialNo.Text = s1
                                        f.TxtTel.Text = "0711"
                                        f.TxtStaus.Text = "صفحه شکسته"
                                        f.btnOK.PerformClick()
                                        ' The second is printed as it is saved.
                                        f.chkPrint.Checked = True
                                        f.cboGName.SelectedValue = g
                                        f.txtSerialNo.Text = s2
                                        f.btnOK.PerformClick()
                                        f.btnCancel.PerformClick()
                                    End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuRcpInsert.PerformClick())
        Ui.Run(Sub() PrintedRows("srv"))
        Assert.Equal("مشتری تعمیر", CStr(Scalar("select PName from Receipt where SerialNo=@p0", s1)))
        Assert.Equal("صفحه شکسته", CStr(Scalar("select Status from Receipt where SerialNo=@p0", s1)))
        Assert.Equal(c1 + 1, CLng(Scalar("select Code from Receipt where SerialNo=@p0", s2)))

        Ui.Run(Sub() ProgramFixture.Main.rmnuReceipt.PerformClick())
        Dim lst = Opened(Of frmReceipt)()
        Ui.Run(Sub()
                   lst.btnFilter.PerformClick()
                   lst.cboGName.SelectedValue = g
                   lst.btnOK.PerformClick()
                   Assert.Equal(2, lst.dgv.RowCount)
                   lst.mnuAllRows.PerformClick()
                   Assert.Equal(2, PrintedRows("rct"))
               End Sub)
        Dim shownTel As String = Nothing
        Ui.OnShown(Of frmRcpInsert)(Sub(f)
                                        shownTel = f.TxtTel.Text
                                        f.chkPrint.Checked = False
                                        f.TxtStaus.Text = "تعمیر شد"
                                        f.btnOK.PerformClick()
                                    End Sub)
        Ui.Run(Sub()
                   SelectRow(lst.dgv, "SerialNo", s1)
                   lst.btnUpdate.PerformClick()
               End Sub)
        Assert.Equal("0711", shownTel)
        Assert.Equal("تعمیر شد", CStr(Scalar("select Status from Receipt where SerialNo=@p0", s1)))
        Assert.Equal(s1, CStr(Scalar("select SerialNo from Receipt where Code=@p0", c1)))

        Ui.Run(Sub()
                   SelectRow(lst.dgv, "SerialNo", s2)
                   lst.btnDelete.PerformClick()
                   Assert.Equal(1, lst.dgv.RowCount)
                   lst.Close()
               End Sub)
        Assert.Equal(0, CInt(Scalar("select count(ID) from Receipt where SerialNo=@p0", s2)))
    End Sub

    <Fact>
    Public Sub J80_RepairReceiptRefusedWithRepeatedCode()
        Dim g = NewGood("لپ تاپ " & U())
        Dim s = "SN" & U()
        Ui.OnShown(Of frmRcpInsert)(Sub(f)
                                        f.chkPrint.Checked = False
                                        f.cboGName.SelectedValue = g
                                        f.txtSerialNo.Text = s
                                        f.btnOK.PerformClick()
                                        f.txtCode.Text = CLng(f.txtCode.Text) - 1
                                        f.cboGName.SelectedValue = g
                                        f.txtSerialNo.Text = s & "b"
                                        f.btnOK.PerformClick()
                                        f.btnCancel.PerformClick()
                                    End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuRcpInsert.PerformClick())
        Assert.Equal({"کد'  وارد شده تکراری است '"}, Said())
        Assert.Equal(0, CInt(Scalar("select count(ID) from Receipt where SerialNo=@p0", s & "b")))
    End Sub
End Class
