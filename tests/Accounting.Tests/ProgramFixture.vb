Imports System.Configuration
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml

''' <summary>
''' Starts the SQL Server stand-in on a free port with a fresh data folder, makes the program's
''' database from its schema, points the program's connection strings at it, and then runs the
''' program's own start (frmMain with frmStart, the licence check and the login) so that every
''' test begins from the running main window.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public Shared ReadOnly Repo As String = FindRepo()
    Public ReadOnly Port As Integer
    Public ReadOnly DataDir As String
    Private ReadOnly server As Process

    Public Sub New()
        DataDir = Path.Combine(Path.GetTempPath(), "acctest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(DataDir)
        Port = FreePort()
        Dim mdf = Path.Combine(DataDir, "Accounting.mdf")
        RunStandIn($"--make ""{Path.Combine(Repo, "Accounting", "src", "Data", "Accounting.sql")}"" ""{mdf}""", True)
        server = RunStandIn($"--port {Port} --data ""{DataDir}""", False)
        WaitForPort(Port)
        SetConnectionStrings($"Data Source=127.0.0.1,{Port};AttachDbFilename={mdf};Initial Catalog=Accounting;User ID=sa;Password=x")
        Using cnn As New SqlConnection($"Data Source=127.0.0.1,{Port};Initial Catalog=master;User ID=sa;Password=x")
            cnn.Open()
            Using cmd As New SqlCommand("sp_attach_db", cnn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.AddWithValue("@dbname", "Accounting")
                cmd.Parameters.AddWithValue("@filename1", mdf)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Start()
    End Sub

    ''' <summary>
    ''' The program's start as Main runs it, with the login answered by the administrator.
    ''' </summary>
    Public Shared Sub Start()
        Ui.OnShown(Of Accounting.frmAuthorization)(Sub(f)
                                                       f.txtUPass.Text = "admin"
                                                       f.btnOK.PerformClick()
                                                   End Sub)
        Ui.Run(Sub() Accounting.My.MyProject.Forms.frmMain.Show())
        Wait(Function() Ui.Run(Function() Accounting.My.MyProject.Forms.frmMain.Visible AndAlso Accounting.IxneVio.CurrentUser_Value = "1"))
    End Sub

    Public Shared ReadOnly Property Main As Accounting.frmMain
        Get
            Return Accounting.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>Waits on the test's thread, with the UI thread free, until the condition holds.</summary>
    Public Shared Sub Wait(cond As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim until = Now.AddSeconds(seconds)
        While Not cond()
            If Now > until Then Throw New TimeoutException("condition not met")
            Threading.Thread.Sleep(100)
        End While
    End Sub

    Private Shared Function FindRepo() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "Accounting.slnx"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    Private Shared Sub WaitForPort(p As Integer)
        Wait(Function()
                 Try
                     Using c As New TcpClient("127.0.0.1", p)
                         Return True
                     End Using
                 Catch ex As SocketException
                     Return False
                 End Try
             End Function)
    End Sub

    Private Shared Function RunStandIn(args As String, waitExit As Boolean) As Process
        Dim dll = Path.Combine(Repo, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
        Dim psi As New ProcessStartInfo("dotnet", $"""{dll}"" {args}") With {.UseShellExecute = False}
        Dim p = Process.Start(psi)
        If waitExit Then
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception("stand-in: " & args)
        End If
        Return p
    End Function

    ''' <summary>
    ''' Points both of the program's connection strings at the stand-in, in this process's config
    ''' file and in the settings already read from it (Mono keeps those once read).
    ''' </summary>
    Private Shared Sub SetConnectionStrings(cs As String)
        Dim file = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim doc As New XmlDocument()
        doc.Load(file)
        For Each n As XmlElement In doc.SelectNodes("/configuration/connectionStrings/add")
            n.SetAttribute("connectionString", cs)
        Next
        doc.Save(file)
        ConfigurationManager.RefreshSection("connectionStrings")
        Dim ro = GetType(ConfigurationElement).GetField("readOnly", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each name In {"DaltanorCS", "FarsCS"}
            Dim s = ConfigurationManager.ConnectionStrings(name)
            ro?.SetValue(s, False)
            s.ConnectionString = cs
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Ui.Run(Sub() Main.Dispose())
        Catch
        End Try
        If Not server.HasExited Then server.Kill()
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
