' When first shown, the form keeps retrying the shared cnnAccounting connection until it opens,
' offering frmAttach after each SQL failure. It then runs CheckNet and ends the program if that
' fails, shows frmAuthorization, calls Database.CheckUpdates and closes itself. CheckNet takes the
' server name from the stored connection string and hands it and a built-up password to N. It then
' checks N's error code, identity and partition, may open frmActivation and step its counters, and
' leaves the partition's tail in strV. SBabt adds a login, gives it a server role and grants it
' database access, tolerating one known error at two of the steps.
Option Compare Text
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Interaction
Imports System.Threading
Imports System.IO
Public Class frmStart

    Dim cnn As SqlConnection
    Dim cmd As SqlCommand

#Region "Form Accounting Event"
    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Dim AccessVariable As Boolean
    Private Sub frmStart_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires every time the form regains focus, so this flag lets the startup
        ' sequence run only once.
        If AccessVariable = True Then Exit Sub Else AccessVariable = True
        ' Only a SqlException is caught, after which the dialog is shown and the loop retries; any
        ' other exception leaves the handler.
        While cnnAccounting.State <> ConnectionState.Open
            Try

                Dim s As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
                ' Blanks the attach-file setting so the server's catalog is used. The Replace
                ' drops an empty AttachDbFilename entry if the builder leaves one in the text.
                s.AttachDBFilename = ""
                s.ConnectionString = s.ConnectionString.Replace("AttachDbFilename=;", "")
                cnnAccounting.ConnectionString = s.ConnectionString
                cnnAccounting.Open()


            Catch ex As SqlException
                Using f As New frmAttach
                    f.ShowDialog()
                End Using
            End Try
        End While
        ' Pumps pending messages so the splash, including the logo painted below, appears before
        ' the thread blocks for one second.
        Application.DoEvents()

        Thread.Sleep(1000)

        ' End stops the process at once, without closing the forms.
        If Not CheckNet() Then End

        Using f As New frmAuthorization
            f.ShowDialog()
        End Using

        Database.CheckUpdates()

        Me.Close()
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' When msg is False the lock messages are suppressed, but the demo-expiry message still shows.
    ''' </summary>
    Friend Function CheckNet(Optional ByVal msg As Boolean = True) As Boolean

        strV = "11111141111111111011"

        ' The assigned literal does not end with "Demo", so strV holds the zero string from here
        ' on until a later branch reassigns it.
        If Not strV.EndsWith("Demo") Then
            strV = "000000000000000000000"
        End If

        Dim cnnstr As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        N.ServerIP = cnnstr.DataSource
        ' Keeps only the host part of the data source. For example, "SRV01\SQL" becomes "SRV01",
        ' and ".\SQLEXPRESS" becomes ".", which the next line turns into this machine's name.
        If N.ServerIP.Contains("\") Then
            N.ServerIP = N.ServerIP.Remove(N.ServerIP.IndexOf("\"))
        End If

        If N.ServerIP.StartsWith(".") Then N.ServerIP = My.Computer.Name

        If N.NetWorkINIT Then N.NetWorkINIT = False

        N.NetWorkINIT = True

        ' The flag is read back right after being set, and a False reading leads into the
        ' Initialize attempt.
        If Not N.NetWorkINIT Then
            N.Initialize = True

            If Not N.Initialize Then
                If msg Then MsgBox("قفل سخت افزاری يافت نشد" & vbNewLine _
                          & "لطفا قفل را به سیستم نصب نمایید" & vbNewLine _
                          & "در غیر اینصورت نسخه نمايشي نرم افزار حسابداری اجرا می شود", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxRight, "حسابداری آلفا")

                ' With 21 or more rows in Sanad the program is told to exit. Application.Exit
                ' returns to this code, so execution still reaches the visibility check.
                If Database.Run.ExecuteScalar("select count(*) from Sanad") > 20 Then
                    MsgBox("مهلت استفاده شما از نسخه نمایشی به اتمام رسیده و برنامه قابل اجرا نیست" & vbNewLine _
                              & "لطفا با شرکت آلفا با شماره های " & vbNewLine _
                              & "09120000000-02100000000" & vbNewLine _
                              & "تماس حاصل نمایید")
                    Threading.Thread.Sleep(20)
                    Application.Exit()
                End If

                If Me.Visible Then
                    strV = "00000000000000000000Demo"
                    Return True
                Else
                    Return False
                End If

            End If
        End If

        ' Mid assignment overwrites characters in place without changing the length. Here
        ' positions 13 through 22 replace the placeholder run, and tmp1 is built the same way for
        ' the identity comparison further down.
        Dim tmp = "43AB88148A71**********"
        tmp &= "A878"

        Mid(tmp, 13, 10) = "B688E8BD9B"
        Dim tmp1 = "Mor******"
        tmp1 &= "7651"
        Mid(tmp1, 4, 6) = "dekhay"
        N.UserPassWord = tmp & "F3BAF8"
        tmp = String.Empty

        ' Any nonzero error code skips all checks and reports that code in the message caption.
        If N.TinyErrCode = 0 Then
            MouseWait()
            N.ShowTinyInfo = True
            MouseUnWait()
            If Not N.ShowTinyInfo Then
                If msg Then MsgBox("قفل متصل شده مربوط به این نرم افزار نیست", MsgBoxStyle.Critical, N.TinyErrCode)
                N.Initialize = False
                N.NetWorkINIT = False
                Return False
            End If
            ' This failure closes and disposes the shared connection and clears the pools before
            ' ending the process, so no pooled connection is left behind.
            If N.Initialize AndAlso N.NTUser > 0 Then
                If msg Then MsgBox("خطايي در روند شناسايي قفل شبکه به وجود آمده است", MsgBoxStyle.Critical, N.TinyErrCode)
                N.Initialize = False
                cnnAccounting.Close()
                cnnAccounting.Dispose()
                SqlConnection.ClearAllPools()
                End
            End If
            ' Under Option Compare Text this <> comparison ignores case.
            If N.SpecialID <> tmp1 & "*@#" Then
                tmp1 = String.Empty
                If msg Then MsgBox("قفل متصل شده مربوط به شركت آلفا نمي باشد", MsgBoxStyle.Critical, "حسابداری آلفا")
                N.Initialize = False
                N.NetWorkINIT = False
                Return False
            End If

            tmp1 = String.Empty
            ' A partition shorter than 14 characters makes IsAccountingPartition throw rather than
            ' return False.
            If IsAccountingPartition() Then
                If (Me.Visible OrElse strV.EndsWith("Demo")) Then
                    ' When Counter reaches Timer, activation is mandatory and cancelling ends the
                    ' program. Each success steps Timer 0→50→100→200→400→800→1600→2600→3600,
                    ' doubling below 1000 and adding 1000 from there on.
                    If N.Counter = N.Timer Then

                        If frmActivation.MeIni(N.SerialNumber, False) = Windows.Forms.DialogResult.OK Then
                            If N.Timer = 0 Then
                                N.Timer = 50
                            ElseIf N.Timer > 0 AndAlso N.Timer < 1000 Then
                                N.Timer *= 2
                            ElseIf N.Timer >= 1000 Then
                                N.Timer += 1000
                            End If
                        Else
                            N.Initialize = False
                            N.NetWorkINIT = False
                            cnnAccounting.Close()
                            cnnAccounting.Dispose()
                            SqlConnection.ClearAllPools()
                            End
                        End If

                    ElseIf N.Timer - N.Counter <= 15 Then
                        If frmActivation.MeIni(N.SerialNumber, True) = Windows.Forms.DialogResult.OK Then
                            If N.Timer = 0 Then
                                N.Timer = 50
                            ElseIf N.Timer > 0 AndAlso N.Timer < 1000 Then
                                N.Timer *= 2
                            ElseIf N.Timer >= 1000 Then
                                N.Timer += 1000
                            End If
                        End If
                    End If
                End If

                ' Counter is incremented after the threshold checks, so the comparison above uses
                ' the count from before this call.
                If (Me.Visible OrElse strV.EndsWith("Demo")) Then
                    N.Counter += 1
                End If

                ' strV receives the partition text after the 14-character prefix that
                ' IsAccountingPartition checked.
                strV = N.DataPartition.Substring(14)
                CheckNet = True
            Else
                If msg Then MsgBox("قفل متصل شده مربوط به اين ويرايش نيست", MsgBoxStyle.Critical, "حسابداری آلفا")

                CheckNet = False
            End If

        Else
            If msg Then MsgBox("خطايي در روند شناسايي قفل به وجود آمده است", MsgBoxStyle.Critical, N.TinyErrCode.ToString)
            CheckNet = False
        End If

        ' Every path that reaches the end, success or not, leaves Initialize False.
        N.Initialize = False
    End Function

    ''' <summary>
    ''' Thin wrapper that forwards msg to CheckNet and returns its result.
    ''' </summary>
    Friend Function B(ByVal msg As Boolean) As Boolean
        Return CheckNet(msg)
    End Function

    Private Sub MakeRegistry()
        On Error Resume Next

        If Not ExistFile(My.Application.Info.DirectoryPath & "\customer") Then


        End If

    End Sub

    Private Function IsAccountingPartition() As Boolean
        ' Option Compare Text makes this prefix test case-insensitive.
        If N.DataPartition.Substring(0, 14) = "FSAccountingSW" Then
            Return True
        Else

            Return False
        End If
    End Function

    Private Sub pbxLoGo_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxLoGo.Paint
        ' The fonts are created and disposed on every paint, and both strings are drawn 20 pixels
        ' above the logo's bottom edge, one at the left and one at the right.
        Using fntVersion As New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point), fntTel As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)
            e.Graphics.DrawString("Version " + My.Application.Info.Version.Major.ToString().Trim() & "." & My.Application.Info.Version.Minor.ToString().Trim() & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision.ToString().Trim(), fntVersion, Brushes.DeepSkyBlue, 2, pbxLoGo.Bottom - 20)
            e.Graphics.DrawString("Tel: 0912 000 0000", fntTel, Brushes.DeepSkyBlue, pbxLoGo.Right - 130, pbxLoGo.Bottom - 20)
        End Using

    End Sub

#End Region

    ''' <summary>
    ''' Each of the three steps is skipped when the data file is missing. The first two skip only
    ''' their own block via Exit Try, while the third uses Return.
    ''' </summary>
    Private Sub SBabt()
        Try
            If Not File.Exists(Application.StartupPath & "\Data\Accounting.MDF") Then
                Exit Try
            End If
            cnn.Open()

            cmd = New SqlCommand("sp_addlogin", cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@loginame", "DaltanorUser")
            cmd.Parameters.AddWithValue("@passwd", "YOUR_SQL_PASSWORD")
            cmd.Parameters.AddWithValue("@defdb", "Accounting")
            cmd.Parameters.AddWithValue("@deflanguage", "English")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cnn.Close()
            SqlConnection.ClearAllPools()
        Catch ex As SqlException
            ' SQL Server raises 15025 when the login already exists, so this case just cleans up
            ' and continues. Any other error shows a message and ends the program.
            If ex.Number = 15025 Then
                cmd.Dispose()
                cnn.Close()
                SqlConnection.ClearAllPools()
            Else
                MsgBox("امکان ثبت مجوز عبور وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "addlogin " & ex.Number)
                End
            End If
        End Try

        Try
            If Not File.Exists(Application.StartupPath & "\Data\Accounting.MDF") Then
                Exit Try
            End If
            cnn.Open()

            cmd = New SqlCommand("sp_addsrvrolemember", cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@loginame", "DaltanorUser")
            cmd.Parameters.AddWithValue("@rolename", "sysadmin")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cnn.Close()
            cnn.Dispose()
            SqlConnection.ClearAllPools()
        Catch ex As SqlException
            MsgBox("امکان ثبت مجوز عبور وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "addsrvrolemember " & ex.Number)
            End
        End Try

        Try
            If Not File.Exists(Application.StartupPath & "\Data\Accounting.MDF") Then
                Return
            End If

            ' This step uses integrated security against the local default instance's Accounting
            ' catalog and overwrites the shared connection's string. It then disposes that
            ' connection.
            cnnAccounting.ConnectionString = "Data Source=.;Initial Catalog=Accounting;Integrated Security=True"
            cnnAccounting.Open()

            cmd = New SqlCommand("sp_grantdbaccess", cnnAccounting)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@loginame", "DaltanorUser")
            cmd.Parameters.AddWithValue("@name_in_db", "DaltanorUser")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cnnAccounting.Close()
            cnnAccounting.Dispose()
            SqlConnection.ClearAllPools()
        Catch ex As SqlException
            ' SQL Server raises 15023 when the user already exists in the database, which is
            ' treated as success here.
            If ex.Number = 15023 Then
                cmd.Dispose()
                cnnAccounting.Close()
                cnnAccounting.Dispose()
                SqlConnection.ClearAllPools()
            Else
                MsgBox("امکان ثبت مجوز عبور وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "grantdbaccess " & ex.Number)
                End
            End If
        End Try

    End Sub

End Class
