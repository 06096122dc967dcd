' Lets the user attach an .mdf data file to a SQL Server instance, detach a database, and save the
' resulting connection string as the "FarsCS" entry of the program's configuration. The
' constructor fills the server list and prefills the fields from the current "FarsCS" string.
' Attach builds the connection string in CSBuilder, and the hidden properties panel later reuses
' it to write the Custom table. Option Compare Text makes the string = and <> tests here ignore
' case, including the system-database filter in btnRefresh_Click.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Net
Imports System.Configuration
Imports System.IO

Public Class frmAttach
    Private cmd As SqlCommand
    Private cnn As SqlConnection

    ''' <summary>
    ''' Filled only by btnAttach_Click; btnProps_Click connects with whatever it holds, so Attach
    ''' must run first in the same session.
    ''' </summary>
    Private CSBuilder As New SqlConnectionStringBuilder

    Public Sub New()
        InitializeComponent()
        GetServerList()
        gbxProps.Visible = False

        ' The Finally block runs even when reading "FarsCS" throws. In that case the builder is
        ' empty, and every field gets an empty value.
        Dim cs As New SqlConnectionStringBuilder
        Try
            cs.ConnectionString = GetConnString("FarsCS")
        Catch ex As Exception
        Finally
            ' Expands the placeholder against the AppDomain's DataDirectory. For example,
            ' "|DataDirectory|\x.mdf" with DataDirectory "C:\App" becomes "C:\App\x.mdf".
            If cs.AttachDBFilename.Contains("|DataDirectory|") Then
                txtPath.Text = AppDomain.CurrentDomain.GetData("DataDirectory").ToString & cs.AttachDBFilename.Replace("|DataDirectory|", "")
            Else
                txtPath.Text = cs.AttachDBFilename
            End If
            cboInstances.Text = cs.DataSource.ToString
            cboInitialCatalog.Text = cs.InitialCatalog.ToString
        End Try
    End Sub

    Private Sub GetServerList()
        Dim dTable As New DataTable
        Cursor = Cursors.WaitCursor
        Dim dSources As System.Data.Sql.SqlDataSourceEnumerator = System.Data.Sql.SqlDataSourceEnumerator.Instance
        ' Where the platform cannot enumerate servers, the list stays empty and the instance is typed.
        Try : dTable = dSources.GetDataSources : Catch ex As NotImplementedException : End Try
        dTable.Columns.Add("Display", GetType(String))
        dTable.Columns.Add("Value", GetType(String))
        For Each row As DataRow In dTable.Rows
            Dim ipAddr As String = ""
            Try
                ' Takes the first IPv4 address of the host; if the name does not resolve, the IP
                ' part stays empty.
                Dim h As IPHostEntry = Dns.GetHostEntry(row("ServerName").ToString)
                For Each iP As IPAddress In h.AddressList
                    If iP.AddressFamily = Sockets.AddressFamily.InterNetwork Then
                        ipAddr = iP.ToString
                        Exit For
                    End If
                Next
            Catch ex As Sockets.SocketException
            End Try
            If row("InstanceName").ToString <> "" Then
                row("Display") = "(" + ipAddr + ") " + row("ServerName") + "\" + row("InstanceName")
                row("Value") = row("ServerName") + "\" + row("InstanceName")
            Else
                row("Display") = "(" + ipAddr + ") " + row("ServerName")
                row("Value") = row("ServerName")
            End If
        Next
        Cursor = Cursors.Default
        cboInstances.DataSource = dTable
        cboInstances.DisplayMember = "Display"
        cboInstances.ValueMember = "Value"
        ' Starts with no item selected, so the constructor's later Text assignment decides what is
        ' shown.
        cboInstances.SelectedIndex = -1
    End Sub

    Private Sub btnAttach_Click(sender As System.Object, e As System.EventArgs) Handles btnAttach.Click
        If txtPath.Text = "" Then
            MessageBox.Show("لطفا مسیر فایل حاوی اطلاعات را وارد نمایید")
        Else
            ' Keeps the file's folder, which is used below to build the log file path.
            txtPath.Tag = Path.GetDirectoryName(txtPath.Text)
            ' Assigning Text makes the combo select the item whose display text matches, if there
            ' is one. Otherwise SelectedValue is Nothing and the typed text is used as the server
            ' name.
            cboInstances.Text = cboInstances.Text
            If cboInstances.SelectedValue IsNot Nothing Then
                CSBuilder.DataSource = cboInstances.SelectedValue.ToString
            Else
                CSBuilder.DataSource = cboInstances.Text
            End If
            ' sp_attach_db must run against master with Windows authentication, so any file
            ' attachment carried in the builder is removed first. The Replace strips an empty
            ' AttachDbFilename fragment if one is left in the string.
            CSBuilder.InitialCatalog = "master"
            CSBuilder.IntegratedSecurity = True
            CSBuilder.AttachDBFilename = ""
            CSBuilder.ConnectionString = CSBuilder.ConnectionString.Replace("AttachDbFilename=;", "")
            Dim cnn As New SqlConnection(CSBuilder.ConnectionString)
            Try
                Dim cmd As New SqlCommand("sp_attach_db", cnn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.AddWithValue("@dbname", cboInitialCatalog.Text.Trim)
                cmd.Parameters.AddWithValue("@filename1", txtPath.Text.Trim)
                ' Expects the log file next to the data file with the same base name:
                ' "D:\Data\acc.mdf" gives "D:\Data\acc.ldf".
                cmd.Parameters.AddWithValue("@filename2", txtPath.Tag + "\" + Path.GetFileNameWithoutExtension(txtPath.Text.Trim) + ".ldf")
                cnn.Open()
                cmd.ExecuteNonQuery()
                ' The form is opened before the program's connection is (Main's argument, or frmStart
                ' when it cannot connect), and the log needs that connection and a signed-in user.
                If cnnAccounting.State = ConnectionState.Open Then InsertToLog("اتصال بانک اطلاعاتی", InsertedId.Attached)
                MsgBox("عملیات با موفقیت انجام شد", MsgBoxStyle.Information, String.Empty)
            Catch ex As SqlException
                ' Error 1801 is reported as information rather than as a failure.
                If ex.Number = 1801 Then
                    MsgBox("اتصال از قبل برقرار بوده است", MsgBoxStyle.Information, String.Empty)
                Else
                    MessageBox.Show("امکان برقراری ارتباط با فایل حاوی اطلاعات وجود ندارد" & Environment.NewLine + ex.Message, ex.Number.ToString)
                End If
            Finally
                ' Runs after success and after failure alike: it points the builder at the chosen
                ' database and file, then offers to save. Choosing Yes sets Tag to 0 before
                ' closing, so FormClosed does not end the application.
                cnn.Close()
                CSBuilder.InitialCatalog = cboInitialCatalog.Text.Trim
                CSBuilder.AttachDBFilename = txtPath.Text
                If MessageBox.Show("آیا تنظیمات ذخیره گردد؟", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                    ChangeConnectionString("FarsCS", CSBuilder.ConnectionString)
                    Tag = 0
                    btnClose.PerformClick()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The entry named name must already exist in the executable's configuration. RefreshSection
    ''' and My.Settings.Reload make later reads see the saved value without a restart.
    ''' </summary>
    Private Sub ChangeConnectionString(ByVal name As String, ByVal strConn As String)
        Dim configFile As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        configFile.ConnectionStrings.ConnectionStrings(name).ConnectionString = strConn
        configFile.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection(configFile.ConnectionStrings.SectionInformation.Name)
        My.Settings.Reload()
    End Sub

    Private Sub btnDettach_Click(sender As System.Object, e As System.EventArgs) Handles btnDettach.Click
        ' Uses the same server-name rule as Attach: the selected list value first, otherwise the
        ' typed text.
        Dim serverName As String = If(cboInstances.SelectedValue IsNot Nothing, cboInstances.SelectedValue.ToString, cboInstances.Text.Trim)
        cnn = New SqlConnection("Data Source=" + serverName + ";Initial Catalog=master;Integrated Security=True")
        Try
            cnn.Open()
            cmd = New SqlCommand("sp_detach_db", cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@dbname", cboInitialCatalog.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cnn.Close()
            ' Clears the pool so no pooled connection from this form stays open against the server
            ' after the detach.
            SqlConnection.ClearPool(cnn)
            MsgBox("عملیات با موفقیت انجام شد", MsgBoxStyle.Information, "")
        Catch ex As SqlException
            ' Error 15010 gets its own information message, and all pools are cleared. Any other
            ' SQL error is shown with its number in the caption.
            If ex.Number = 15010 Then
                cmd.Dispose()
                cnn.Close()
                SqlConnection.ClearAllPools()
                MsgBox("دوره وجود ندارد", MsgBoxStyle.Information, "")
                Exit Sub
            Else
                If cmd IsNot Nothing Then cmd.Dispose()
                cnn.Close()
                MsgBox("امکان جداکردن فایل حاوی اطلاعات وجود ندارد" + vbNewLine + ex.Message, MsgBoxStyle.Critical, "Detach " & ex.Number)
                Exit Sub
            End If
        End Try
    End Sub

    Private Sub btnPath_Click(sender As System.Object, e As System.EventArgs) Handles btnPath.Click
        FindDbFile()
    End Sub

    Private Sub FindDbFile()
        Dim fileDialog As New OpenFileDialog
        fileDialog.Filter = "FarsDataFiles|*.mdf"
        If fileDialog.ShowDialog = DialogResult.OK Then
            txtPath.Text = fileDialog.FileName
        End If
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cboInstances_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboInstances.KeyUp
        If e.KeyCode = Keys.F5 Then
            GetServerList()
        End If
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As System.EventArgs) Handles btnRefresh.Click
        Cursor = Cursors.WaitCursor
        cboInstances.Text = cboInstances.Text.Trim
        Dim serverName As String
        If cboInstances.SelectedValue Is Nothing Then
            serverName = cboInstances.Text.Trim
        Else
            serverName = cboInstances.SelectedValue
        End If
        ' Lists the server's databases through the connection's "Databases" schema. Each run
        ' refills the catalog combo from scratch.
        Dim conStr As String = String.Format("Data Source={0};Integrated Security = sspi", serverName)
        Dim con As New SqlConnection(conStr)
        Dim dTable As DataTable
        Try
            con.Open()
            dTable = con.GetSchema("Databases")
            cboInitialCatalog.Items.Clear()
            For Each row As DataRow In dTable.Rows
                ' Skips the four system databases; because of Option Compare Text, the names match
                ' regardless of case.
                If row("database_name").ToString <> "master" AndAlso _
                   row("database_name").ToString <> "model" AndAlso _
                   row("database_name").ToString <> "msdb" AndAlso _
                   row("database_name").ToString <> "tempdb" Then
                    cboInitialCatalog.Items.Add(row.Item(0))
                End If
            Next
        Catch ex As SqlException
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Number)
        Finally
            con.Close()
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub frmAttach_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If Not gbxProps.Visible Then
            ' Ctrl+Shift+F11 reveals the properties box and its button. The check on
            ' gbxProps.Visible makes this one-way, because nothing here hides them again.
            If e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.F11 Then
                gbxProps.Visible = Not gbxProps.Visible
                btnProps.Visible = Not btnProps.Visible
            End If
        End If
    End Sub

    Private Sub gbxProps_VisibleChanged(sender As Object, e As System.EventArgs) Handles gbxProps.VisibleChanged
        ' Showing the box grows the form down to the box's bottom edge. Hiding it cuts the form at
        ' the box's top edge, but only while the box sits below the buttons.
        If sender.Visible Then
            Me.ClientSize = New Size(Me.ClientSize.Width, gbxProps.Bottom)
        ElseIf gbxProps.Top > btnClose.Bottom Then
            ' Mono also raises VisibleChanged when the constructor hides the box inside the hidden
            ' form; the form is cut already then and the box lies over the buttons.
            Me.ClientSize = New Size(Me.ClientSize.Width, gbxProps.Top)
        End If
    End Sub

    Private Sub btnProps_Click(sender As Object, e As System.EventArgs) Handles btnProps.Click
        ' Connects with CSBuilder as btnAttach_Click left it, so this reaches the attached
        ' database only after an attach in this session.
        cnn = New SqlConnection(CSBuilder.ConnectionString)
        cnn.Open()
        If cnn.State = ConnectionState.Open Then
            Try
                ' The delete and the insert share one transaction, so Custom ends up holding
                ' exactly the new row, or is left unchanged after a rollback.
                cmd = New SqlCommand("delete from Custom", cnn, cnn.BeginTransaction)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "insert into Custom(Prop1,Key1,Prop2,Key2,Prop3,Key3,Prop4,Key4,Prop5,Key5,Prop6,Key6) values(@Prop1,@Key1,@Prop2,@Key2,@Prop3,@Key3,@Prop4,@Key4,@Prop5,@Key5,@Prop6,@Key6)"
                cmd.Parameters.AddWithValue("@Prop1", cboProp1.Text.Trim)
                ' In VB, True converts to -1, so a checked box gives 1 and an unchecked box gives
                ' 0.
                cmd.Parameters.AddWithValue("@Key1", chkKey1.Checked * -1)
                cmd.Parameters.AddWithValue("@Prop2", cboProp2.Text.Trim)
                cmd.Parameters.AddWithValue("@Key2", chkKey2.Checked * -1)
                cmd.Parameters.AddWithValue("@Prop3", cboProp3.Text.Trim)
                cmd.Parameters.AddWithValue("@Key3", chkKey3.Checked * -1)
                cmd.Parameters.AddWithValue("@Prop4", cboProp4.Text.Trim)
                cmd.Parameters.AddWithValue("@Key4", chkKey4.Checked * -1)
                cmd.Parameters.AddWithValue("@Prop5", cboProp5.Text.Trim)
                cmd.Parameters.AddWithValue("@Key5", chkKey5.Checked * -1)
                cmd.Parameters.AddWithValue("@Prop6", cboProp6.Text.Trim)
                cmd.Parameters.AddWithValue("@Key6", chkKey6.Checked * -1)
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
                cmd.Dispose()
                MsgBox("عملیات با موفقیت انجام شد", MsgBoxStyle.Information, "")
            Catch ex As SqlException
                If cmd IsNot Nothing AndAlso cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" + vbNewLine + ex.Message, MsgBoxStyle.Critical, ex.Number)
            Finally
                cnn.Close()
                SqlConnection.ClearPool(cnn)
            End Try
        End If
    End Sub

    Private Sub frmAttach_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A Tag of 0, set when settings are saved, closes only this form. Any other value ends the
        ' whole application with End.
        If Me.Tag.ToString <> 0 Then
            End
        End If
    End Sub
End Class
