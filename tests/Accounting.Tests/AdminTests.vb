Imports System.Data.SqlClient
Imports System.IO
Imports Accounting

''' <summary>J04, J05, J08-J12, J14-J24: session, data and administration.</summary>
<Collection("Program")>
Public Class AdminTests
    Private ReadOnly DataDir As String
    Private ReadOnly Port As Integer

    Public Sub New(f As ProgramFixture)
        Ui.Reset()
        DataDir = f.DataDir
        Port = f.Port
    End Sub

    Private Shared Function Unique(prefix As String) As String
        Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    Private Shared Function NewFolder() As String
        Dim d = Path.Combine(Path.GetTempPath(), "admintest-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Presses OK on the next folder or file chooser the program opens (a dialog form of
    ''' System.Windows.Forms itself), leaving the path it was given.
    ''' </summary>
    Private Shared Sub AcceptNextChooser()
        Ui.Run(Sub()
                   Dim t As New Timer With {.Interval = 100}
                   AddHandler t.Tick, Sub()
                                          Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Assembly Is GetType(Form).Assembly AndAlso x.AcceptButton IsNot Nothing AndAlso x.GetType().Name <> "MessageBoxForm")
                                          If f Is Nothing Then Return
                                          t.Dispose()
                                          f.AcceptButton.PerformClick()
                                      End Sub
                   t.Start()
               End Sub)
    End Sub

    Private Shared Sub SignIn(Optional user As String = "admin", Optional pass As String = "admin")
        Ui.OnShown(Of frmAuthorization)(Sub(f)
                                           f.cboUName.SelectedIndex = f.cboUName.FindStringExact(user)
                                           f.txtUPass.Text = pass
                                           f.btnOK.PerformClick()
                                       End Sub)
    End Sub

    <Fact>
    Public Sub J08_J09_BackUpThenRestoreBringsBackTheSavedData()
        ' The folder chooser opens on the folder kept from the last backup; OK takes it.
        Dim dir = NewFolder()
        Ui.Run(Sub() IxneVio.SetRegistryValue("BackUp", "Path1", dir))
        AcceptNextChooser()
        Ui.Run(Sub() ProgramFixture.Main.rmnuBackUp.PerformClick())
        Dim bak = Directory.GetFiles(dir, "*.HFBF.BAK").Single()
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("ذخیره اطلاعات با موفقیت انجام شد"))

        ' A message written after the backup is gone once the backup is restored.
        Dim marker = Unique("پس از ذخیره")
        Scalar("insert into Messages(MDate,MTime,Description) values('1390/01/01','10:00',@p0)", marker)
        Ui.OnShown(Of frmReStore)(Sub(f)
                                      Assert.Equal(dir, f.txtPath.Text)
                                      f.cboFileName.SelectedIndex = f.cboFileName.FindStringExact(Path.GetFileName(bak).Replace(".HFBF.BAK", ""))
                                      f.btnOK.PerformClick()
                                  End Sub)
        SignIn()
        Ui.Run(Sub() ProgramFixture.Main.rmnuReStore.PerformClick())
        Assert.Contains("بازیابی اطلاعات با موفقیت انجام شد", Ui.Messages)
        Assert.Equal(0, CInt(Scalar("select count(*) from Messages where Description=@p0", marker)))
        Assert.Equal("1", IxneVio.CurrentUser_Value)
    End Sub

    <Fact>
    Public Sub J09_RestoreWantsTheOtherFormsClosedAndABackupChosen()
        Ui.Run(Sub() ProgramFixture.Main.rmnuParts.PerformClick())
        Ui.Run(Sub() ProgramFixture.Main.rmnuReStore.PerformClick())
        Assert.Contains("برای بازیابی اطلاعات ابتدا باید کلیه فرمها را ببندید", Ui.Messages)
        Ui.Run(Sub() Application.OpenForms.OfType(Of frmParts)().First().Close())
        Dim stayed As Boolean
        Ui.OnShown(Of frmReStore)(Sub(f)
                                      f.txtPath.Text = NewFolder()
                                      f.btnOK.PerformClick()
                                      stayed = f.Visible
                                      f.btnClose.PerformClick()
                                  End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuReStore.PerformClick())
        Assert.True(stayed)
        Assert.Contains("لطفا فایل ذخیره را انتخاب نمایید", Ui.Messages)
    End Sub

    <Fact>
    Public Sub J11_J10_NewYearKeepsTheBooksAsAYearThatCanBeSelected()
        Dim year As String
        Do
            year = CStr(New Random().Next(1300, 1390))
        Loop While Directory.Exists(Path.Combine(DataDir, year))
        Dim marker = Unique("سال " & year)
        Scalar("insert into Messages(MDate,MTime,Description) values('1390/01/01','10:00',@p0)", marker)
        Ui.OnShown(Of frmNewYear)(Sub(f)
                                      f.txtYear.Text = year
                                      f.btnOK.PerformClick()
                                  End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuNewYear.PerformClick())
        Assert.True(File.Exists(Path.Combine(DataDir, year, "Accounting.mdf")))

        Ui.OnShown(Of frmSelYear)(Sub(f)
                                      f.cboYears.SelectedIndex = f.cboYears.FindStringExact(year)
                                      f.btnOK.PerformClick()
                                  End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuYear.PerformClick())
        Try
            Assert.Equal("Accounting" & year, Ui.Run(Function() IxneVio.cnnAccounting.Database))
            Assert.Equal("سال مالی " & year, Ui.Run(Function() ProgramFixture.Main.lblYear.Text))
            Assert.False(IxneVio.CYear)
            Assert.Equal(1, CInt(Scalar("select count(*) from Messages where Description=@p0", marker)))
        Finally
            Ui.OnShown(Of frmSelYear)(Sub(f)
                                          f.cboYears.SelectedIndex = 0
                                          f.btnOK.PerformClick()
                                      End Sub)
            Ui.Run(Sub() ProgramFixture.Main.rmnuYear.PerformClick())
        End Try
        Assert.True(IxneVio.CYear)
        Assert.Equal("Accounting", Ui.Run(Function() IxneVio.cnnAccounting.Database))
    End Sub

    <Fact>
    Public Sub J11_NewYearWantsFourDigitsAndANewYear()
        Dim year = CStr(New Random().Next(1300, 1390))
        Directory.CreateDirectory(Path.Combine(DataDir, year))
        Try
            Ui.OnShown(Of frmNewYear)(Sub(f)
                                          f.txtYear.Text = "139"
                                          f.btnOK.PerformClick()
                                          f.txtYear.Text = year
                                          f.btnOK.PerformClick()
                                          f.btnClose.PerformClick()
                                      End Sub)
            Ui.Run(Sub() ProgramFixture.Main.rmnuNewYear.PerformClick())
            Assert.Equal({"سال مالی را به صورت چهار رقمی وارد نمایید", "سال مالی " & year & " قبلا ایجاد شده است"}, Ui.Messages.ToArray())
            Assert.Empty(Directory.GetFiles(Path.Combine(DataDir, year)))
        Finally
            Directory.Delete(Path.Combine(DataDir, year), True)
        End Try
    End Sub

    <Fact>
    Public Sub J12_LockedDocumentsCannotBeDeletedUntilUnlocked()
        Dim day = "1350/05/" & New Random().Next(10, 29)
        Dim ids = Ui.Run(Function() {modTables.stpD(Enums.TriAction.Insert, day, 0, "", "قفل", -50, -1, 0, False),
                                     modTables.stpD(Enums.TriAction.Insert, day, 0, "", "قفل", -50, -1, 0, False)})
        Ui.OnShown(Of frmDLock)(Sub(f)
                                    f.mskFIDate.SelectedDate = day
                                    f.mskTIDate.SelectedDate = day
                                    f.btnLock.PerformClick()
                                End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuDLock.PerformClick())
        Assert.Equal(2, CInt(Scalar("select count(*) from Sanad where Lock=1 and ID in (@p0,@p1)", ids(0), ids(1))))
        Assert.Equal(0L, Ui.Run(Function() modTables.stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, ids(0), False)))
        Assert.Contains("امکان اصلاح/حذف این سند وجود ندارد" & vbCrLf & "این سند قفل شده است", Ui.Messages)

        Ui.OnShown(Of frmDLock)(Sub(f)
                                    f.rdbSanadID.Checked = True
                                    f.txtFSanadID.Text = ids(0).ToString
                                    f.txtTSanadID.Text = ids(1).ToString
                                    f.btnUnLock.PerformClick()
                                End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuDLock.PerformClick())
        Assert.Equal(0, CInt(Scalar("select count(*) from Sanad where Lock=1 and ID in (@p0,@p1)", ids(0), ids(1))))
        For Each i In ids
            Assert.Equal(i, Ui.Run(Function() modTables.stpD(Enums.TriAction.Delete, " ", -1, " ", " ", 0, -1, i, False)))
        Next
    End Sub

    <Fact>
    Public Sub J15_ReminderIsSavedListedEditedAndDeleted()
        Dim text = Unique("یادآوری")
        Ui.OnShown(Of frmMgInsert)(Sub(f)
                                       f.mskMDate.SelectedDate = "1399/02/20"
                                       f.mskMTime.Text = "09:30"
                                       f.txtDescription.Text = text
                                       f.btnOK.PerformClick()
                                       f.btnCancel.PerformClick()
                                   End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuMgInsert.PerformClick())
        Dim id = CLng(Scalar("select ID from Messages where Description=@p0 and MDate='1399/02/20' and MTime='09:30'", text))

        Ui.Run(Sub() ProgramFixture.Main.rmnuMessages.PerformClick())
        Dim list = Opened(Of frmMessages)()
        Dim pick = Sub()
                       For Each r As DataGridViewRow In list.dgv.Rows
                           r.Selected = CLng(r.Cells("ID").Value) = id
                       Next
                   End Sub
        Try
            Ui.Run(Sub()
                       list.mskFDate.SelectedDate = "1399/02/20"
                       list.mskTDate.SelectedDate = "1399/02/20"
                       list.btnOK.PerformClick()
                       pick()
                   End Sub)
            Assert.Equal(text, Ui.Run(Function() CStr(list.dgv.SelectedRows(0).Cells("Description").Value)))
            Ui.OnShown(Of frmMgInsert)(Sub(f)
                                           f.mskMTime.Text = "10:45"
                                           f.txtDescription.Text = text & " ویرایش"
                                           f.btnOK.PerformClick()
                                       End Sub)
            Ui.Run(Sub() list.btnUpdate.PerformClick())
            Assert.Equal(1, CInt(Scalar("select count(*) from Messages where ID=@p0 and MDate='1399/02/20' and MTime='10:45' and Description=@p1", id, text & " ویرایش")))
            ' Loaded again, the row holds its ID as the number read (the edit left it as text).
            Ui.Run(Sub()
                       list.btnRefresh.PerformClick()
                       pick()
                       list.btnDelete.PerformClick()
                   End Sub)
            Assert.Equal(0, CInt(Scalar("select count(*) from Messages where ID=@p0", id)))
            Assert.Equal(1, CInt(Scalar("select count(*) from UsersLog where Description=@p0 and Status=19", "حذف پیام با آی دی " & id)))
            Assert.DoesNotContain(Ui.Run(Function() list.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CLng(r.Cells("ID").Value)).ToList()), Function(x) x = id)
        Finally
            Ui.Run(Sub() list.Close())
        End Try
    End Sub

    ''' <summary>The minute timer finds a message due now and shows the tray balloon; its click lists today's messages.</summary>
    <Fact>
    Public Sub J15_DueReminderShowsABalloonThatOpensTheList()
        Dim text = Unique("اکنون")
        Dim today = Ui.Run(Function() ProgramFixture.Main.lblNow.Text)
        For Each t In {Now, Now.AddMinutes(1)}
            Scalar("insert into Messages(MDate,MTime,Description) values(@p0,@p1,@p2)", today, Format(t, "HH:mm"), text)
        Next
        Dim ids As New List(Of Long) From {CLng(Scalar("select min(ID) from Messages where Description=@p0", text)), CLng(Scalar("select max(ID) from Messages where Description=@p0", text))}
        Dim m = Ui.Run(Function() ProgramFixture.Main)
        Try
            Ui.Run(Sub() m.tmr.Interval = 100)
            ProgramFixture.Wait(Function() Ui.Run(Function() m.nfy.Visible AndAlso m.nfy.Tag IsNot Nothing AndAlso ids.Contains(CLng(m.nfy.Tag))))
            Assert.Equal("شما یک پیام جدید دارید", Ui.Run(Function() m.nfy.BalloonTipText))
        Finally
            Ui.Run(Sub() m.tmr.Interval = 60000)
        End Try
        Ui.Run(Sub() GetType(NotifyIcon).GetMethod("OnBalloonTipClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m.nfy, {EventArgs.Empty}))
        Dim list = Opened(Of frmMessages)()
        Try
            Assert.Contains(Ui.Run(Function() list.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CLng(r.Cells("ID").Value)).ToList()), Function(x) ids.Contains(x))
        Finally
            Ui.Run(Sub()
                       m.nfy.Visible = False
                       list.Close()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub J16_CoverImageAndLayoutAreKeptForTheUser()
        Dim img = Path.Combine(NewFolder(), "cover.jpg")
        Using b As New Drawing.Bitmap(40, 30)
            b.Save(img, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim m = Ui.Run(Function() ProgramFixture.Main)
        Dim before = Ui.Run(Function() CStr(IxneVio.GetRegistryValue("Cover", "Path1", "")))
        Try
            Ui.OnShown(Of frmCover)(Sub(f)
                                        f.txtPath.Text = img
                                        f.cboStyle.SelectedIndex = 0
                                        f.btnOK.PerformClick()
                                    End Sub)
            Ui.Run(Sub() m.rmnuCover.PerformClick())
            Assert.Equal(img, Ui.Run(Function() CStr(IxneVio.GetRegistryValue("Cover", "Path1", ""))))
            Assert.Equal(ImageLayout.Stretch, Ui.Run(Function() m.BackgroundImageLayout))
            Assert.Equal(New Drawing.Size(40, 30), Ui.Run(Function() m.BackgroundImage.Size))
            ' The form offers what was saved.
            Dim shown As String = Nothing, style As Integer
            Ui.OnShown(Of frmCover)(Sub(f)
                                        shown = f.txtPath.Text
                                        style = f.cboStyle.SelectedIndex
                                        f.btnClose.PerformClick()
                                    End Sub)
            Ui.Run(Sub() m.rmnuCover.PerformClick())
            Assert.Equal(img, shown)
            Assert.Equal(0, style)
        Finally
            Ui.OnShown(Of frmCover)(Sub(f)
                                        f.txtPath.Text = before
                                        f.cboStyle.SelectedIndex = 1
                                        f.btnOK.PerformClick()
                                    End Sub)
            Ui.Run(Sub() m.rmnuCover.PerformClick())
        End Try
        Assert.Equal(ImageLayout.Center, Ui.Run(Function() m.BackgroundImageLayout))
    End Sub

    <Fact>
    Public Sub J17_SettingsAreSavedUnderTheNamesTheFormsRead()
        Dim orig As New Dictionary(Of String, Object)
        Dim m = Ui.Run(Function() ProgramFixture.Main)
        Try
            Ui.OnShown(Of frmSettings)(Sub(f)
                                           orig("PCAlarm") = f.chkPCAlarm.Checked : orig("PCDate") = f.nudPCDate.Value
                                           orig("Person") = f.cboPersonFilter.SelectedIndex : orig("Price2") = f.txtPrice2.Text
                                           orig("PName") = f.chkPName.Checked : orig("Tax") = f.txtTax.Text
                                           f.chkPCAlarm.Checked = True
                                           f.nudPCDate.Value = 12
                                           f.cboPersonFilter.SelectedIndex = 1
                                           f.txtPrice2.Text = "-5"
                                           f.txtTax.Text = "9"
                                           f.chkPName.Checked = False
                                           f.btnOK.PerformClick()
                                       End Sub)
            Ui.Run(Sub() m.rmnuSettings.PerformClick())
            Dim reg = Function(key As String, name As String) Ui.Run(Function() CStr(IxneVio.GetRegistryValue(key, name, "")))
            Assert.True(CBool(reg("Settings", "PCAlarm")))
            Assert.Equal("12", reg("Settings", "PCDate"))
            Assert.Equal("PName", reg("Settings", "cboPersonFilter"))
            Assert.Equal("-5", reg("Settings", "txtPrice2"))
            Assert.Equal(9.0, Val(reg("Settings", "txtTax")))
            Assert.False(CBool(reg("Settings\IV", "PName")))
            ' Opened again, the form shows what was saved.
            Dim again As String = Nothing
            Ui.OnShown(Of frmSettings)(Sub(f)
                                           again = String.Join("|", f.chkPCAlarm.Checked, f.nudPCDate.Value, f.cboPersonFilter.SelectedIndex, f.txtPrice2.Text, f.txtTax.Text, f.chkPName.Checked)
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() m.rmnuSettings.PerformClick())
            Assert.Equal("True|12|1|-5|9|False", again)
        Finally
            Ui.OnShown(Of frmSettings)(Sub(f)
                                           f.chkPCAlarm.Checked = orig("PCAlarm") : f.nudPCDate.Value = orig("PCDate")
                                           f.cboPersonFilter.SelectedIndex = orig("Person") : f.txtPrice2.Text = orig("Price2")
                                           f.chkPName.Checked = orig("PName") : f.txtTax.Text = orig("Tax")
                                           f.btnOK.PerformClick()
                                       End Sub)
            Ui.Run(Sub() m.rmnuSettings.PerformClick())
        End Try
    End Sub
    ''' <summary>Saves a user through the ribbon's new-user item and returns its ID.</summary>
    Private Shared Function NewUser(name As String, pass As String) As Long
        Ui.OnShown(Of frmUInsert)(Sub(f)
                                      f.txtUName.Text = name
                                      f.txtUPass.Text = pass
                                      f.txtRUPass.Text = pass
                                      f.btnOK.PerformClick()
                                      f.btnClose.PerformClick()
                                  End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuUInsert.PerformClick())
        Return CLng(Scalar("select ID from Users where UName=@p0", name))
    End Function

    ''' <summary>Signs in as another user through the ribbon's change-user item.</summary>
    Private Shared Sub ChangeUser(name As String, pass As String)
        SignIn(name, pass)
        Ui.Run(Sub() ProgramFixture.Main.rmnuCHUser.PerformClick())
    End Sub

    ''' <summary>Opens the users list from the ribbon with the given user's row selected.</summary>
    Private Shared Function UsersList(id As Long) As frmUsers
        Ui.Run(Sub() ProgramFixture.Main.rmnuUsers.PerformClick())
        Dim list = Opened(Of frmUsers)()
        Ui.Run(Sub()
                   For Each r As DataGridViewRow In list.dgv.Rows
                       r.Selected = CLng(r.Cells("ID").Value) = id
                   Next
               End Sub)
        Return list
    End Function

    <Fact>
    Public Sub J19_J04_NewUserIsEditedSignsInAndIsDeleted()
        Dim name = Unique("کاربر"), renamed = Unique("کاربر")
        Dim id = NewUser(name, "pw1")
        Dim list = UsersList(id)
        Try
            Ui.OnShown(Of frmUInsert)(Sub(f)
                                          f.txtUName.Text = renamed
                                          f.btnOK.PerformClick()
                                      End Sub)
            Ui.Run(Sub() list.btnUpdate.PerformClick())
            Assert.Equal(renamed, CStr(Scalar("select UName from Users where ID=@p0", id)))
            Assert.Equal(renamed, Ui.Run(Function() CStr(list.dgv.SelectedRows(0).Cells("UName").Value)))

            ' J04: the renamed user signs in with the password given at its making.
            ChangeUser(renamed, "pw1")
            Try
                Assert.Equal(CStr(id), IxneVio.CurrentUser_Value)
                Assert.Contains(renamed, Ui.Run(Function() ProgramFixture.Main.lblUName.Text))
            Finally
                ChangeUser("admin", "admin")
            End Try
            Assert.Equal("1", IxneVio.CurrentUser_Value)

            Ui.Run(Sub()
                       For Each r As DataGridViewRow In list.dgv.Rows
                           r.Selected = CLng(r.Cells("ID").Value) = id
                       Next
                       list.btnDelete.PerformClick()
                   End Sub)
            Assert.Equal(0, CInt(Scalar("select count(*) from Users where ID=@p0", id)))
        Finally
            Ui.Run(Sub() list.Close())
        End Try
    End Sub

    <Fact>
    Public Sub J19_UserRulesRefuseDuplicatesMismatchesAndTheAdministrator()
        Dim name = Unique("کاربر")
        Dim id = NewUser(name, "pw")
        Ui.OnShown(Of frmUInsert)(Sub(f)
                                      f.txtUName.Text = name
                                      f.btnOK.PerformClick()
                                      f.txtUName.Text = Unique("کاربر")
                                      f.txtUPass.Text = "a"
                                      f.txtRUPass.Text = "b"
                                      f.btnOK.PerformClick()
                                      f.btnClose.PerformClick()
                                  End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuUInsert.PerformClick())
        Dim list = UsersList(1)
        Try
            Ui.Run(Sub() list.btnDelete.PerformClick())
            Ui.Run(Sub() list.btnPolicy.PerformClick())
        Finally
            Ui.Run(Sub() list.Close())
        End Try
        Assert.Equal({"نام کاربری وارد شده تکراری است", "تکرار کلمه عبور اشتباه وارد شده است", "امکان حذف این کاربر وجود ندارد", "امکان تغییر مجوز این کاربر وجود ندارد"}, Ui.Messages.ToArray())
        Assert.Equal(1, CInt(Scalar("select count(*) from Users where UName=@p0", name)))
        Assert.Equal(1, CInt(Scalar("select count(*) from Users where ID=1")))
    End Sub

    <Fact>
    Public Sub J20_PasswordChangeWantsTheOldPassword()
        Dim name = Unique("کاربر")
        Dim id = NewUser(name, "old")
        Dim list = UsersList(id)
        Dim stayed As Boolean
        Try
            Ui.OnShown(Of frmPassCh)(Sub(f)
                                         f.txtOUPass.Text = "wrong"
                                         f.txtUPass.Text = "new"
                                         f.txtRUPass.Text = "new"
                                         f.btnOK.PerformClick()
                                         stayed = f.Visible
                                         f.txtOUPass.Text = "old"
                                         f.btnOK.PerformClick()
                                     End Sub)
            Ui.Run(Sub() list.btnPass.PerformClick())
        Finally
            Ui.Run(Sub() list.Close())
        End Try
        Assert.True(stayed)
        Assert.Single(Ui.Messages)
        ChangeUser(name, "new")
        Try
            Assert.Equal(CStr(id), IxneVio.CurrentUser_Value)
        Finally
            ChangeUser("admin", "admin")
        End Try
    End Sub

    <Fact>
    Public Sub J21_PermissionGivenOpensTheDepartments()
        Dim name = Unique("کاربر")
        Dim id = NewUser(name, "pw")
        ChangeUser(name, "pw")
        Try
            Ui.Run(Sub() ProgramFixture.Main.rmnuParts.PerformClick())
            Assert.Null(Opened(Of frmParts)())
            Assert.Contains("شما مجوز لازم براي دسترسي به اين قسمت را نداريد", Ui.Messages)
        Finally
            ChangeUser("admin", "admin")
        End Try

        Dim list = UsersList(id)
        Try
            Ui.OnShown(Of frmRestriction)(Sub(f)
                                              f.tvw.Nodes("2000").Checked = True
                                              f.btnOK.PerformClick()
                                          End Sub)
            Ui.Run(Sub() list.btnPolicy.PerformClick())
        Finally
            Ui.Run(Sub() list.Close())
        End Try
        ' Checking a node checks what hangs under it: adding and editing departments too.
        Assert.True(Ui.Run(Function() IxneVio.RCheck(id, 2000, False) AndAlso IxneVio.RCheck(id, 20001, False) AndAlso IxneVio.RCheck(id, 20002, False)))
        Assert.False(Ui.Run(Function() IxneVio.RCheck(id, 1000, False)))

        ChangeUser(name, "pw")
        Try
            Ui.Run(Sub() ProgramFixture.Main.rmnuParts.PerformClick())
            Assert.NotNull(Opened(Of frmParts)())
        Finally
            Ui.Run(Sub() Application.OpenForms.OfType(Of frmParts)().FirstOrDefault()?.Close())
            ChangeUser("admin", "admin")
        End Try
    End Sub

    <Fact>
    Public Sub J22_LogListsWhatAUserDidAndPrintsIt()
        Dim name = Unique("کاربر")
        NewUser(name, "pw")
        Ui.Run(Sub() ProgramFixture.Main.rmnuUserLogs.PerformClick())
        Dim logs = Opened(Of frmLogs)()
        Try
            Ui.Run(Sub()
                       logs.mskFDate.SelectedDate = ""
                       logs.btnOK.PerformClick()
                       logs.mskFDate.SelectedDate = ProgramFixture.Main.lblNow.Text
                       logs.mskTDate.SelectedDate = ProgramFixture.Main.lblNow.Text
                       For Each c In {logs.chkview, logs.chksabt, logs.chkdel, logs.chkupdate, logs.Chklogin, logs.chKreport}
                           c.Checked = False
                       Next
                       logs.txtdesc.Text = name
                       logs.btnOK.PerformClick()
                   End Sub)
            Assert.Equal({"تاریخ وارد شده صحیح نیست"}, Ui.Messages.ToArray())
            Assert.Equal({"admin|ثبت کاربر " & name}, Ui.Run(Function() logs.dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("UName").Value & "|" & r.Cells("Description").Value).ToArray()))
            Ui.Run(Sub() logs.mnuAllRows.PerformClick())
            Dim report = Opened(Of frmCReporting)()
            Assert.NotNull(report)
            Ui.Run(Sub() report.Close())
        Finally
            Ui.Run(Sub() logs.Close())
        End Try
    End Sub

    <Fact>
    Public Sub J23_DepartmentIsEditedAndTheDemoKeepsToOne()
        If CInt(Scalar("select count(*) from Part")) = 0 Then
            Ui.OnShown(Of frmPtInsert)(Sub(f)
                                           f.txtPtName.Text = Unique("بخش")
                                           f.btnOK.PerformClick()
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() ProgramFixture.Main.rmnuPtInsert.PerformClick())
        End If
        Dim id = CLng(Scalar("select min(ID) from Part"))
        Dim before = CStr(Scalar("select isnull(Description,'') from Part where ID=@p0", id))
        ' The demo keeps to one department.
        Ui.OnShown(Of frmPtInsert)(Sub(f)
                                       f.txtPtName.Text = Unique("بخش")
                                       f.btnOK.PerformClick()
                                       f.btnClose.PerformClick()
                                   End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuPtInsert.PerformClick())
        Assert.Contains("امكان تعریف بیش از یک بخش در اين ويرايش وجود ندارد", Ui.Messages)
        Assert.Equal(1, CInt(Scalar("select count(*) from Part")))

        Ui.Run(Sub() ProgramFixture.Main.rmnuParts.PerformClick())
        Dim list = Opened(Of frmParts)()
        Dim pick = Sub()
                       For Each r As DataGridViewRow In list.dgv.Rows
                           r.Selected = CLng(r.Cells("ID").Value) = id
                       Next
                   End Sub
        Try
            Dim note = Unique("توضیح")
            Ui.OnShown(Of frmPtInsert)(Sub(f)
                                           f.txtPtName.Text = ""
                                           f.btnOK.PerformClick()
                                           f.txtPtName.Text = CStr(list.dgv.SelectedRows(0).Cells("PtName").Value)
                                           f.txtDescription.Text = note
                                           f.btnOK.PerformClick()
                                       End Sub)
            Ui.Run(Sub()
                       pick()
                       list.btnUpdate.PerformClick()
                   End Sub)
            Assert.Contains("نام بخش وارد نشده است", Ui.Messages)
            Assert.Equal(note, CStr(Scalar("select Description from Part where ID=@p0", id)))
            Assert.Equal(note, Ui.Run(Function() CStr(list.dgv.SelectedRows(0).Cells("Description").Value)))
        Finally
            Scalar("update Part set Description=@p0 where ID=@p1", before, id)
            Ui.Run(Sub() list.Close())
        End Try
    End Sub

    <Fact>
    Public Sub J24_ChartOfAccountsGrowsLevelByLevel()
        Dim r As New Random()
        Dim code = Function() CStr(r.Next(100000, 999999))
        ' frmLevel2 adds no headings (its buttons are off): the accounts go under a seeded one.
        Dim l2 = "صندوق"
        Dim l2ID = CLng(Scalar("select ID from Level2 where L2Name=@p0", l2))
        Dim names As New List(Of String)
        Dim c3 = code()
        Try
            Ui.Run(Sub() ProgramFixture.Main.rmnuTopics.PerformClick())
            Assert.Contains(l2, Ui.Run(Function() Opened(Of frmLevel2)().dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells("LgName").Value)).ToList()))
            Ui.Run(Sub() Opened(Of frmLevel2)().btnSubsidiary.PerformClick())
            Dim a = Unique("معین"), b = Unique("معین")
            Ui.OnShown(Of frmL3Insert)(Sub(f)
                                           f.cboLgName.SelectedValue = l2ID
                                           f.txtCode.Text = c3 : f.txtSbName.Text = a : f.btnOK.PerformClick()
                                           f.txtCode.Text = c3 : f.txtSbName.Text = Unique("معین") : f.btnOK.PerformClick()
                                           f.txtCode.Text = code() : f.txtSbName.Text = b : f.btnOK.PerformClick()
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() Opened(Of frmLevel3)().btnInsert.PerformClick())
            Assert.Equal({"کد ' وارد شده تکراری است '"}, Ui.Messages.ToArray())
            Assert.Equal(2, CInt(Scalar("select count(*) from Level3 where L2ID=@p0 and L3Name in (@p1,@p2)", l2ID, a, b)))
            Dim l3 = Ui.Run(Function() Opened(Of frmLevel3)())
            Ui.OnShown(Of frmL3Insert)(Sub(f)
                                           f.txtSbName.Text = a & " ویرایش"
                                           f.btnOK.PerformClick()
                                       End Sub)
            Ui.Run(Sub()
                       For Each x As DataGridViewRow In l3.dgv.Rows
                           x.Selected = CStr(x.Cells("SbName").Value) = a
                       Next
                       l3.btnUpdate.PerformClick()
                   End Sub)
            Dim l3ID = CLng(Scalar("select ID from Level3 where L3Name=@p0 and L2ID=@p1", a & " ویرایش", l2ID))

            ' Levels 4 to 6, each under the one above.
            Dim l4 = Unique("تفصیلی"), l5 = Unique("سطح5"), l6 = Unique("سطح6")
            Ui.Run(Sub() l3.btnSubsidiary.PerformClick())
            Ui.OnShown(Of frmL4Insert)(Sub(f)
                                           f.cboSbName.SelectedValue = l3ID
                                           f.txtCode.Text = code() : f.txtScName.Text = l4 : f.btnOK.PerformClick()
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() Opened(Of frmLevel4)().btnInsert.PerformClick())
            Dim l4ID = CLng(Scalar("select ID from Level4 where L4Name=@p0 and L3ID=@p1", l4, l3ID))
            Ui.Run(Sub() Opened(Of frmLevel4)().btnSubsidiary.PerformClick())
            Ui.OnShown(Of frmL5Insert)(Sub(f)
                                           f.cboL4Name.SelectedValue = l4ID
                                           f.txtCode.Text = code() : f.txtL5Name.Text = l5 : f.btnOK.PerformClick()
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() Opened(Of frmLevel5)().btnInsert.PerformClick())
            Dim l5ID = CLng(Scalar("select ID from Level5 where L5Name=@p0 and L4ID=@p1", l5, l4ID))
            Ui.Run(Sub() Opened(Of frmLevel5)().btnSubsidiary.PerformClick())
            Ui.OnShown(Of frmL6Insert)(Sub(f)
                                           f.cboL5Name.SelectedValue = l5ID
                                           f.txtCode.Text = code() : f.txtL6Name.Text = l6 : f.btnOK.PerformClick()
                                           f.btnClose.PerformClick()
                                       End Sub)
            Ui.Run(Sub() Opened(Of frmLevel6)().btnInsert.PerformClick())
            Assert.Equal(1, CInt(Scalar("select count(*) from Level6 where L6Name=@p0 and L5ID=@p1", l6, l5ID)))
            Assert.Contains(l6, Ui.Run(Function() Opened(Of frmLevel6)().dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells(2).Value)).ToList()))
        Finally
            Ui.Run(Sub()
                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x Is frmLevel2 OrElse TypeOf x Is frmLevel3 OrElse TypeOf x Is frmLevel4 OrElse TypeOf x Is frmLevel5 OrElse TypeOf x Is frmLevel6).ToArray()
                           f.Close()
                       Next
                   End Sub)
        End Try
    End Sub
    ''' <summary>
    ''' J05: the attach form (what `Accounting.exe x` opens) attaches a data file under a catalog
    ''' name, saves the connection string and lists the database; detach removes it.
    ''' </summary>
    <Fact>
    Public Sub J05_AttachSavesTheConnectionAndDetachRemovesTheDatabase()
        Dim mdf = Path.Combine(NewFolder(), "Other.mdf")
        Dim make = Process.Start(New ProcessStartInfo("dotnet", $"""{Path.Combine(ProgramFixture.Repo, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")}"" --make ""{Path.Combine(ProgramFixture.Repo, "Accounting", "src", "Data", "Accounting.sql")}"" ""{mdf}""") With {.UseShellExecute = False})
        make.WaitForExit()
        Dim catalog = "Att" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim server = "127.0.0.1," & Port
        Dim fars = Ui.Run(Function() IxneVio.GetConnString("FarsCS"))
        Dim open = Function() Ui.Run(Function()
                                          Dim a As New frmAttach
                                          a.Show()
                                          Return a
                                      End Function)
        Dim f = open()
        Try
            ' Attached, and "save the settings?" answered yes: the form closes.
            Ui.Run(Sub()
                       f.cboInstances.Text = server
                       f.cboInitialCatalog.Text = catalog
                       f.txtPath.Text = ""
                       f.btnAttach.PerformClick()
                       f.txtPath.Text = mdf
                       f.btnAttach.PerformClick()
                   End Sub)
            Assert.True(Ui.Run(Function() f.IsDisposed OrElse Not f.Visible))
            ' Saved in the config file (Mono keeps the settings it has read until the next start).
            Dim saved As New SqlConnectionStringBuilder(Configuration.ConfigurationManager.OpenExeConfiguration(Configuration.ConfigurationUserLevel.None).ConnectionStrings.ConnectionStrings("FarsCS").ConnectionString)
            Assert.Equal({server, catalog, mdf}, {saved.DataSource, saved.InitialCatalog, saved.AttachDBFilename})

            f = open()
            Dim listed = Function() Ui.Run(Function()
                                               f.btnRefresh.PerformClick()
                                               Return f.cboInitialCatalog.Items.Cast(Of Object)().Any(Function(x) CStr(x) = catalog)
                                           End Function)
            Ui.Run(Sub() f.cboInstances.Text = server)
            Assert.True(listed())
            Ui.Run(Sub()
                       f.cboInitialCatalog.Text = catalog
                       f.btnDettach.PerformClick()
                   End Sub)
            Assert.False(listed())
            Ui.Run(Sub()
                       f.cboInitialCatalog.Text = catalog
                       f.btnDettach.PerformClick()
                   End Sub)
        Finally
            Ui.Run(Sub()
                       ' Tag 0 keeps the close from ending the process.
                       f.Tag = 0
                       f.Close()
                   End Sub)
            SetFarsCS(fars)
        End Try
        Assert.Equal({"لطفا مسیر فایل حاوی اطلاعات را وارد نمایید", "عملیات با موفقیت انجام شد", "آیا تنظیمات ذخیره گردد؟", "عملیات با موفقیت انجام شد", "دوره وجود ندارد"}, Ui.Messages.ToArray())
    End Sub

    ''' <summary>Puts the fixture's "FarsCS" back in the test's config file and in the settings read from it.</summary>
    Private Shared Sub SetFarsCS(cs As String)
        Dim file = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim doc As New Xml.XmlDocument()
        doc.Load(file)
        For Each n As Xml.XmlElement In doc.SelectNodes("/configuration/connectionStrings/add[@name='FarsCS']")
            n.SetAttribute("connectionString", cs)
        Next
        doc.Save(file)
        Configuration.ConfigurationManager.RefreshSection("connectionStrings")
    End Sub
    Private Shared Function PersianDay(d As Date) As String
        Dim pc As New Globalization.PersianCalendar()
        Return $"{pc.GetYear(d):0000}/{pc.GetMonth(d):00}/{pc.GetDayOfMonth(d):00}"
    End Function

    ''' <summary>
    ''' J14: with the alarms on (set in the program's settings), the start lists the paid and
    ''' received cheques and the credits that fall due within their horizons.
    ''' </summary>
    <Fact>
    Public Sub J14_StartListsWhatFallsDueWithinTheHorizons()
        Dim m = Ui.Run(Function() ProgramFixture.Main)
        Dim mark = Unique("سررسید")
        Dim doc = Function(did As Integer) Ui.Run(Function() modTables.stpD(Enums.TriAction.Insert, PersianDay(Today), 0, mark, mark, did, -1, 0, False))
        Dim pc = doc(-5), rc = doc(-5), cr = doc(-5)
        Scalar("insert into BHistory(SanadID,BID,PName,SerialNo,Amount,RDate,Description) values(@p0,0,@p1,'P1',-1000,@p2,@p1)", pc, mark, PersianDay(Today.AddDays(3)))
        Scalar("insert into RCheque(SanadID,PName,SerialNo,Amount,RDate,Description) values(@p0,@p1,'R1',2000,@p2,@p1)", rc, mark, PersianDay(Today.AddDays(4)))
        Scalar("insert into Credit(SanadID,Amount,RDate,Description,Active) values(@p0,3000,@p1,@p2,1)", cr, PersianDay(Today.AddDays(2)), mark)
        Scalar("insert into SHistory(SanadID,CrID) values(@p0,(select max(ID) from Credit where SanadID=@p0))", cr)
        ' Due after the horizon: not listed.
        Dim late = doc(-5)
        Scalar("insert into RCheque(SanadID,PName,SerialNo,Amount,RDate,Description) values(@p0,@p1,'R2',2000,@p2,@p1)", late, mark, PersianDay(Today.AddDays(9)))

        Dim orig As String = Nothing
        Dim alarms = Sub(f As frmSettings, pcOn As Boolean, rcOn As Boolean, bbOn As Boolean, pcDays As Integer, rcDays As Integer, bbDays As Integer)
                         f.chkPCAlarm.Checked = pcOn : f.chkRCAlarm.Checked = rcOn : f.chkBBAlarm.Checked = bbOn
                         f.nudPCDate.Value = pcDays : f.nudRCDate.Value = rcDays : f.nudBBDate.Value = bbDays
                         f.btnOK.PerformClick()
                     End Sub
        Ui.OnShown(Of frmSettings)(Sub(f)
                                       orig = String.Join("|", f.chkPCAlarm.Checked, f.chkRCAlarm.Checked, f.chkBBAlarm.Checked, f.nudPCDate.Value, f.nudRCDate.Value, f.nudBBDate.Value)
                                       alarms(f, True, True, True, 5, 5, 5)
                                   End Sub)
        Ui.Run(Sub() m.rmnuSettings.PerformClick())
        Dim sanads = Function(g As DataGridView) g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CLng(r.Cells("SanadID").Value)).ToList()
        Try
            Ui.Run(Sub() GetType(frmMain).GetMethod("frmMain_Shown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, {m, EventArgs.Empty}))
            Assert.Contains(pc, Ui.Run(Function() sanads(Opened(Of frmPCheque)().dgv)))
            Dim received = Ui.Run(Function() sanads(Opened(Of frmRCheque)().dgv))
            Assert.Contains(rc, received)
            Assert.DoesNotContain(late, received)
            Assert.Contains(cr, Ui.Run(Function() sanads(Opened(Of frmCredits)().dgv)))
        Finally
            Ui.Run(Sub()
                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x Is frmPCheque OrElse TypeOf x Is frmRCheque OrElse TypeOf x Is frmCredits).ToArray()
                           f.Close()
                       Next
                   End Sub)
            Dim o = orig.Split("|"c)
            Ui.OnShown(Of frmSettings)(Sub(f) alarms(f, CBool(o(0)), CBool(o(1)), CBool(o(2)), CInt(o(3)), CInt(o(4)), CInt(o(5))))
            Ui.Run(Sub() m.rmnuSettings.PerformClick())
        End Try
    End Sub
    ''' <summary>
    ''' J18: the caller-ID device on a serial port, here a socat pseudo-terminal pair linked into
    ''' /dev (where Mono lists ports); the test run needs stubs/SerialPty's library preloaded.
    ''' A call from a person's number shows that person in the tray balloon, an unknown number
    ''' shows just the number.
    ''' </summary>
    <PtyFact>
    Public Sub J18_CallShowsTheCallersCard()
        Dim port As String = Nothing, device As String = Nothing
        Dim socat = Pty(port, device)
        Try
            Dim name = Unique("تماس گیرنده"), phone = "021" & New Random().Next(1000000, 9999999)
            Scalar("insert into Persons(Code,PName,HTel,HAddress,SAddress) values((select isnull(max(Code),0)+1 from Persons),@p0,@p1,N'خیابان یک',N'خیابان دو')", name, phone)

            Ui.Run(Sub() ProgramFixture.Main.rmnuCallerIDSettings.PerformClick())
            Dim f = Opened(Of frmCallerIDSettings)()
            Try
                Ui.Run(Sub()
                           f.cmbPortname.SelectedIndex = f.cmbPortname.Items.IndexOf(port)
                           f.btnOpenPort.PerformClick()
                       End Sub)
                Assert.Contains("اتصال با موفقیت انجام شد", Ui.Messages)
                Dim ring = Function(number As String) As String
                               Ui.Run(Sub() f.NIcon.BalloonTipText = "")
                               Using w As New FileStream(device, FileMode.Open, FileAccess.Write)
                                   Dim b = Text.Encoding.ASCII.GetBytes("L1" & number & "@")
                                   w.Write(b, 0, b.Length)
                               End Using
                               ProgramFixture.Wait(Function() Ui.Run(Function() f.NIcon.BalloonTipText <> ""), 10)
                               Return Ui.Run(Function() f.NIcon.BalloonTipText)
                           End Function
                Dim card = ring(phone)
                Assert.Contains(name, card)
                Assert.Contains("خیابان یک", card)
                Assert.Equal("1", Ui.Run(Function() f.NIcon.BalloonTipTitle))
                Assert.Equal("09000000000", ring("09000000000"))
            Finally
                Ui.Run(Sub() f.Close())
            End Try
        Finally
            EndPty(socat, port, device)
        End Try
    End Sub

    ''' <summary>
    ''' J18: Cancel and a successful Connect hide the caller-ID window; its ribbon item shows it
    ''' again each time, and its Disconnect then closes the port and the window.
    ''' </summary>
    <PtyFact>
    Public Sub J18_CallerIDWindowComesBackAfterCancelAndConnect()
        Dim port As String = Nothing, device As String = Nothing
        Dim socat = Pty(port, device)
        Dim shown = Function() Ui.Run(Function()
                                          ProgramFixture.Main.rmnuCallerIDSettings.PerformClick()
                                          Return Application.OpenForms.OfType(Of frmCallerIDSettings)().Single(Function(x) x.Visible)
                                      End Function)
        Try
            Dim f = shown()
            Ui.Run(Sub() f.btnCancel.PerformClick())
            Assert.Same(f, shown())
            Ui.Run(Sub()
                       f.cmbPortname.SelectedIndex = f.cmbPortname.Items.IndexOf(port)
                       f.btnOpenPort.PerformClick()
                   End Sub)
            Assert.Contains("اتصال با موفقیت انجام شد", Ui.Messages)
            Assert.Same(f, shown())
            Ui.Run(Sub() f.btnClosePort.PerformClick())
            Assert.False(Ui.Run(Function() f.Serial.IsOpen))
            Assert.True(Ui.Run(Function() f.IsDisposed))
        Finally
            CloseAll(Of frmCallerIDSettings)()
            EndPty(socat, port, device)
        End Try
    End Sub

    ''' <summary>
    ''' A socat pseudo-terminal pair linked into /dev (where Mono lists ports): the program opens
    ''' port, the test writes the device's side into device.
    ''' </summary>
    Private Shared Function Pty(ByRef port As String, ByRef device As String) As Process
        port = "/dev/ttyUSB" & New Random().Next(10000, 99999)
        device = port & "d"
        Dim socat = Process.Start(New ProcessStartInfo("socat", $"pty,raw,echo=0,link={port} pty,raw,echo=0,link={device}") With {.UseShellExecute = False})
        Dim p = port, d = device
        ProgramFixture.Wait(Function() File.Exists(p) AndAlso File.Exists(d), 10)
        Return socat
    End Function

    Private Shared Sub EndPty(socat As Process, port As String, device As String)
        ' A TERM lets socat take its links out of /dev again.
        If Not socat.HasExited Then Process.Start("kill", CStr(socat.Id)).WaitForExit()
        socat.WaitForExit(5000)
        File.Delete(port)
        File.Delete(device)
    End Sub

    ''' <summary>Runs only where socat exists and the test run has stubs/SerialPty's library preloaded.</summary>
    Private Class PtyFactAttribute
        Inherits FactAttribute
        Public Sub New()
            If Not If(Environment.GetEnvironmentVariable("LD_PRELOAD"), "").Contains("ptyserial") OrElse Not File.Exists("/usr/bin/socat") Then
                Skip = "needs socat and LD_PRELOAD of stubs/SerialPty/ptyserial.c built as a library"
            End If
        End Sub
    End Class
End Class
