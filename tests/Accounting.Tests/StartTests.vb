Imports Accounting

''' <summary>J01-J03, J07, J13: the start, the login and the main window.</summary>
<Collection("Program")>
Public Class StartTests
    Public Sub New(f As ProgramFixture)
        Ui.Reset()
    End Sub

    <Fact>
    Public Sub StartShowsMainWindowWithTodayAndUser()
        Ui.Run(Sub()
                   Dim m = ProgramFixture.Main
                   Assert.True(m.Visible)
                   Assert.Equal(ZalleNix.Utility.PersianDate.NowDate, m.lblNow.Text)
                   Assert.Contains("admin", m.lblUName.Text)
                   Assert.Equal("1", CStr(m.lblUName.Tag))
                   ' The lock stand-in reports no lock: the program runs as its demo, with the
                   ' licence-gated items off.
                   Assert.DoesNotContain("1", IxneVio.strV)
                   Assert.False(m.rmnuFromStorageToStorage.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChangeUserRefusesWrongPasswordThenSignsIn()
        Dim stayedOpen As Boolean
        Ui.OnShown(Of frmAuthorization)(Sub(f)
                                           f.txtUPass.Text = "wrong"
                                           f.btnOK.PerformClick()
                                           stayedOpen = f.Visible
                                           f.txtUPass.Text = "admin"
                                           f.btnOK.PerformClick()
                                       End Sub)
        Ui.Run(Sub() ProgramFixture.Main.rmnuCHUser.PerformClick())
        Assert.True(stayedOpen)
        Assert.Contains("کلمه عبور اشتباه می باشد", Ui.Messages)
        Assert.Equal("1", IxneVio.CurrentUser_Value)
    End Sub
End Class
