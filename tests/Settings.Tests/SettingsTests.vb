Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts the SQL Server stand-in on a free port with a fresh data folder and makes a data file
''' from the program's schema, for the Settings tool to attach.
''' </summary>
Public Class SettingsFixture
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly Mdf As String
    Private ReadOnly server As Process

    Public Sub New()
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "Accounting.slnx"))
            d = d.Parent
        End While
        Dim dll = Path.Combine(d.FullName, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
        Dim data = Path.Combine(Path.GetTempPath(), "settingstest-" & Guid.NewGuid().ToString("N"))
        Mdf = Path.Combine(data, "files", "Accounting.mdf")
        Process.Start(New ProcessStartInfo("dotnet", $"""{dll}"" --make ""{Path.Combine(d.FullName, "Accounting", "src", "Data", "Accounting.sql")}"" ""{Mdf}""") With {.UseShellExecute = False}).WaitForExit()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        server = Process.Start(New ProcessStartInfo("dotnet", $"""{dll}"" --port {Port} --data ""{data}""") With {.UseShellExecute = False})
        Dim until = Now.AddSeconds(30)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", Port)
                    Exit Do
                End Using
            Catch ex As SocketException
                If Now > until Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not server.HasExited Then server.Kill()
    End Sub
End Class

''' <summary>J06: the Settings tool attaches and detaches the data file and rewrites the goods-property captions.</summary>
Public Class SettingsTests
    Implements IClassFixture(Of SettingsFixture)

    Private ReadOnly fx As SettingsFixture
    Private opened As Boolean

    Public Sub New(f As SettingsFixture)
        fx = f
        Ui.Reset()
    End Sub

    ''' <summary>
    ''' The tool's window, shown (its Load reads the saved settings). Closing it ends the process,
    ''' so the tests leave it open and only hide it.
    ''' </summary>
    Private Function Open() As Form
        ' The window's Load first tries the server saved last time; this run's server is saved so
        ' that it need not wait for an older run's server to time out.
        Dim reg = GetType(Global.Settings.frmSettings).Assembly.GetType("Settings.modRegistry").GetMethod("SetRegistryValue", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
        If reg Is Nothing Then Throw New MissingMethodException("Settings.modRegistry.SetRegistryValue")
        If Not opened Then
            Ui.Run(Sub()
                       reg.Invoke(Nothing, {"Attach", "DataSource", "127.0.0.1," & fx.Port, Microsoft.Win32.RegistryValueKind.String})
                       reg.Invoke(Nothing, {"Attach", "InitialCatalog", "master", Microsoft.Win32.RegistryValueKind.String})
                   End Sub)
            opened = True
        End If
        Return Ui.Run(Function()
                          Dim f As New Global.Settings.frmSettings
                          f.Show()
                          Return f
                      End Function)
    End Function

    Private Shared Function C(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls.Find(name, True).Single(), T)
    End Function

    Private Function Scalar(catalog As String, sql As String) As Object
        Using cnn As New SqlConnection($"Data Source=127.0.0.1,{fx.Port};Initial Catalog={catalog};User ID=sa;Password=x")
            cnn.Open()
            Using cmd As New SqlCommand(sql, cnn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Sub Fill(f As Form, catalog As String)
        C(Of TextBox)(f, "txtDataSource").Text = "127.0.0.1," & fx.Port
        C(Of TextBox)(f, "txtInitialCatalog").Text = catalog
        ' As the browse button leaves them: the data file, and its log file beside it.
        C(Of TextBox)(f, "txtPath").Text = fx.Mdf
        C(Of TextBox)(f, "txtPath").Tag = fx.Mdf.Remove(fx.Mdf.Length - 3) & "LDF"
    End Sub

    <Fact>
    Public Sub J06_AttachIsSavedAndOfferedAgainAndDetachRemovesIt()
        Dim catalog = "Acc" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim f = Open()
        Ui.Run(Sub()
                   Fill(f, catalog)
                   C(Of Button)(f, "btnAttach").PerformClick()
                              f.Hide()
               End Sub)
        Assert.Equal(1, CInt(Scalar(catalog, "select count(*) from Users where UName='admin'")))

        ' A new window offers what was attached, and attaching again finds it attached.
        Dim g = Open()
        Assert.Equal({"127.0.0.1," & fx.Port, catalog, fx.Mdf}, Ui.Run(Function() {C(Of TextBox)(g, "txtDataSource").Text, C(Of TextBox)(g, "txtInitialCatalog").Text, C(Of TextBox)(g, "txtPath").Text}))
        Ui.Run(Sub()
                   C(Of Button)(g, "btnAttach").PerformClick()
                   ' An attached database needs no file: with the path box emptied it is found attached as well.
                   C(Of TextBox)(g, "txtPath").Text = ""
                   C(Of Button)(g, "btnAttach").PerformClick()
                   C(Of Button)(g, "btnDettach").PerformClick()
                   C(Of Button)(g, "btnDettach").PerformClick()
                   g.Hide()
               End Sub)
        Assert.Equal({"عملیات با موفقیت انجام شد", "اتصال از قبل برقرار بوده است", "اتصال از قبل برقرار بوده است", "عملیات با موفقیت انجام شد", "دوره وجود ندارد"}, Ui.Messages.ToArray())
        Assert.ThrowsAny(Of SqlException)(Function() Scalar(catalog, "select 1"))
    End Sub

    <Fact>
    Public Sub J06_HiddenPanelRewritesTheGoodsPropertyCaptions()
        Dim catalog = "Acc" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim caption = "رنگ " & Guid.NewGuid().ToString("N").Substring(0, 4)
        Dim f = Open()
        Ui.Run(Sub()
                   Fill(f, catalog)
                   ' Ctrl+Shift+F11 in the server box shows the captions panel.
                   Dim txt = C(Of TextBox)(f, "txtDataSource")
                   GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txt, {New KeyEventArgs(Keys.F11 Or Keys.Control Or Keys.Shift)})
                   Assert.True(C(Of Panel)(f, "pnlBottom").Visible)
                   C(Of ComboBox)(f, "cboProp1").Text = caption
                   C(Of CheckBox)(f, "chkKey1").Checked = True
                   C(Of Button)(f, "btnAttach").PerformClick()
                   f.Hide()
               End Sub)
        Assert.Equal(1, CInt(Scalar(catalog, "select count(*) from Custom")))
        Assert.Equal(caption, CStr(Scalar(catalog, "select Prop1 from Custom")))
        Assert.True(CBool(Scalar(catalog, "select Key1 from Custom")))
        ' The next window reads the captions back.
        Dim g = Open()
        Assert.Equal(caption, Ui.Run(Function() C(Of ComboBox)(g, "cboProp1").Text))
        Ui.Run(Sub()
                   C(Of Button)(g, "btnDettach").PerformClick()
                   g.Hide()
               End Sub)
    End Sub
End Class
