' A settings dialog that attaches or detaches a SQL Server database file using Windows
' authentication. It keeps the server, database name, file path and folder under the registry key
' Attach, and can rewrite the single-row Custom table of six Prop/Key pairs. Load reads the saved
' registry values, derives the log file path from the .mdf path and fills the Custom controls from
' the database. The Attach button first tries to open the named database directly, falls back to
' sp_attach_db on master only when that fails with error 4060, and then writes Custom on a new
' connection. The cnn and cmd fields are reused by every handler, and each handler opens, uses and
' closes its own connection.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Public Class frmSettings
    ''' <summary>
    ''' Shared by all handlers, and each handler assigns a new command to it, so its value matters
    ''' only within one click.
    ''' </summary>
    Dim cmd As SqlCommand
    ''' <summary>
    ''' Each handler replaces this with a fresh connection built from the text boxes, and closes it
    ''' and clears its pool before returning.
    ''' </summary>
    Dim cnn As SqlConnection
    ''' <summary>
    ''' Runs up to three stages. It opens the named database directly, attaches the .mdf/.LDF pair
    ''' through master on error 4060, then reopens the database to write Custom. Any other
    ''' SqlException in the first stage shows an error and ends the click without attaching.
    ''' </summary>
    Private Sub btnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttach.Click
        Try
            cnn = New SqlClient.SqlConnection("Data Source=" & txtDataSource.Text.Trim & ";Initial Catalog=" & txtInitialCatalog.Text.Trim & ";Integrated Security=True")
            cnn.Open()
            If cnn.State = ConnectionState.Open Then
                If pnlBottom.Visible = True Then
                    Try
                        ' The delete and the insert share one transaction, so Custom is either
                        ' replaced by the single new row or left as it was on rollback.
                        cmd = New SqlClient.SqlCommand("delete from Custom", cnn, cnn.BeginTransaction)
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                        ' Key values are inlined as numbers, and VB's True is -1, so a checked box
                        ' gives True * -1 = 1 and an unchecked one gives 0. cmd.Transaction still
                        ' holds the transaction begun for the disposed delete command.
                        cmd = New SqlClient.SqlCommand("insert into Custom(Prop1,Key1,Prop2,Key2,Prop3,Key3,Prop4,Key4,Prop5,Key5,Prop6,Key6) values(@Prop1," & (chkKey1.Checked * -1).ToString & ",@Prop2," & (chkKey2.Checked * -1).ToString & ",@Prop3," & (chkKey3.Checked * -1).ToString & ",@Prop4," & (chkKey4.Checked * -1).ToString & ",@Prop5," & (chkKey5.Checked * -1).ToString & ",@Prop6," & (chkKey6.Checked * -1).ToString & ")", cnn, cmd.Transaction)
                        cmd.Parameters.AddWithValue("@Prop1", cboProp1.Text.Trim)
                        cmd.Parameters.AddWithValue("@Prop2", cboProp2.Text.Trim)
                        cmd.Parameters.AddWithValue("@Prop3", cboProp3.Text.Trim)
                        cmd.Parameters.AddWithValue("@Prop4", cboProp4.Text.Trim)
                        cmd.Parameters.AddWithValue("@Prop5", cboProp5.Text.Trim)
                        cmd.Parameters.AddWithValue("@Prop6", cboProp6.Text.Trim)
                        cmd.ExecuteNonQuery()
                        cmd.Transaction.Commit()
                        cmd.Dispose()
                    Catch ex As SqlException
                        ' After this rollback, execution goes on to the message below and the
                        ' registry writes, so settings are saved even when the Custom write
                        ' failed.
                        cmd.Transaction.Rollback()
                        MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, ex.Number)
                    End Try
                End If
                MsgBox("اتصال از قبل برقرار بوده است", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "")
                cnn.Close()
                ' Clears the pool for this connection string so no idle pooled connection keeps
                ' the database open.
                SqlClient.SqlConnection.ClearPool(cnn)
                SetRegistryValue("Attach", "Path", txtPath.Text.Trim, RegistryValueKind.String)
                SetRegistryValue("Attach", "DataSource", txtDataSource.Text.Trim, RegistryValueKind.String)
                SetRegistryValue("Attach", "InitialCatalog", txtInitialCatalog.Text.Trim, RegistryValueKind.String)
                ' Cuts characters off the end of the path until it ends with a backslash, so
                ' "C:\Data\Fars.mdf" becomes "C:\Data\". A path without one gives an empty folder.
                btnPath.Tag = txtPath.Text.Trim
                Do While btnPath.Tag <> "" AndAlso Not btnPath.Tag.EndsWith(IO.Path.DirectorySeparatorChar)
                    btnPath.Tag = btnPath.Tag.Substring(0, btnPath.Tag.Length - 1)
                Loop
                SetRegistryValue("Attach", "Dir", btnPath.Tag, RegistryValueKind.String)
                Exit Sub
            End If
        Catch ex As SqlException
            ' 4060 is the only error number let through to the attach stage below, and every other
            ' one ends the click here.
            If ex.Number <> 4060 Then
                MsgBox("امکان اتصال فایل حاوی اطلاعات وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, ex.Number)
                Exit Sub
            End If
        End Try
        cnn = New SqlClient.SqlConnection("Data Source=" & txtDataSource.Text.Trim & ";Initial Catalog=master;Integrated Security=True")
        Try
            cnn.Open()
            ' Runs against master because the target database could not be opened. @filename2 is
            ' the .LDF path that btnPath or Load stored in txtPath.Tag.
            cmd = New SqlClient.SqlCommand("sp_attach_db", cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@dbname", txtInitialCatalog.Text.Trim)
            cmd.Parameters.AddWithValue("@filename1", txtPath.Text.Trim)
            cmd.Parameters.AddWithValue("@filename2", CStr(txtPath.Tag))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cnn.Close()
            ' Clears every connection pool, not only the one for this connection string, after
            ' attaching.
            SqlClient.SqlConnection.ClearAllPools()
            SetRegistryValue("Attach", "Path", txtPath.Text.Trim, RegistryValueKind.String)
            SetRegistryValue("Attach", "DataSource", txtDataSource.Text.Trim, RegistryValueKind.String)
            SetRegistryValue("Attach", "InitialCatalog", txtInitialCatalog.Text.Trim, RegistryValueKind.String)
            ' Uses the same trailing-backslash trim as the direct-connect branch and saves the
            ' folder under Dir.
            btnPath.Tag = txtPath.Text.Trim
            Do While btnPath.Tag <> "" AndAlso Not btnPath.Tag.EndsWith(IO.Path.DirectorySeparatorChar)
                btnPath.Tag = btnPath.Tag.Substring(0, btnPath.Tag.Length - 1)
            Loop
            SetRegistryValue("Attach", "Dir", btnPath.Tag, RegistryValueKind.String)
        Catch ex As SqlException
            MsgBox("امکان اتصال فایل حاوی اطلاعات وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "Attach " & ex.Number)
            cmd.Dispose()
            cnn.Close()
            SqlClient.SqlConnection.ClearPool(cnn)
            Exit Sub
        End Try
        Try
            ' Reconnects to the newly attached database by name, and the Custom write here mirrors
            ' the one in the direct-connect branch.
            cnn = New SqlClient.SqlConnection("Data Source=" & txtDataSource.Text.Trim & ";Initial Catalog=" & txtInitialCatalog.Text.Trim & ";Integrated Security=True")
            cnn.Open()
            If pnlBottom.Visible = True Then
                cmd = New SqlClient.SqlCommand("delete from Custom", cnn, cnn.BeginTransaction)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = New SqlClient.SqlCommand("insert into Custom(Prop1,Key1,Prop2,Key2,Prop3,Key3,Prop4,Key4,Prop5,Key5,Prop6,Key6) values(@Prop1," & (chkKey1.Checked * -1).ToString & ",@Prop2," & (chkKey2.Checked * -1).ToString & ",@Prop3," & (chkKey3.Checked * -1).ToString & ",@Prop4," & (chkKey4.Checked * -1).ToString & ",@Prop5," & (chkKey5.Checked * -1).ToString & ",@Prop6," & (chkKey6.Checked * -1).ToString & ")", cnn, cmd.Transaction)
                cmd.Parameters.AddWithValue("@Prop1", cboProp1.Text.Trim)
                cmd.Parameters.AddWithValue("@Prop2", cboProp2.Text.Trim)
                cmd.Parameters.AddWithValue("@Prop3", cboProp3.Text.Trim)
                cmd.Parameters.AddWithValue("@Prop4", cboProp4.Text.Trim)
                cmd.Parameters.AddWithValue("@Prop5", cboProp5.Text.Trim)
                cmd.Parameters.AddWithValue("@Prop6", cboProp6.Text.Trim)
                cmd.ExecuteNonQuery()
                cmd.Transaction.Commit()
                cmd.Dispose()
            End If
            ' Shown after a successful attach whether or not pnlBottom was visible.
            MsgBox("عملیات با موفقیت انجام شد", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "")
        Catch ex As SqlException
            ' No transaction exists when Open failed or the panel was hidden, because cmd then
            ' still refers to the disposed attach command.
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, ex.Number)
        End Try
        ' Reached after both success and a caught error in the Custom stage.
        cnn.Close()
        SqlClient.SqlConnection.ClearPool(cnn)
    End Sub

    ''' <summary>
    ''' Detaches the database named in txtInitialCatalog through master, then clears all pools.
    ''' Registry values are left as they were.
    ''' </summary>
    Private Sub btnDettach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDettach.Click
        cnn = New SqlClient.SqlConnection("Data Source=" & txtDataSource.Text.Trim & ";Initial Catalog=master;Integrated Security=True")
        Try
            cnn.Open()
            cmd = New SqlClient.SqlCommand("sp_detach_db", cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@dbname", txtInitialCatalog.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cnn.Close()
            SqlClient.SqlConnection.ClearAllPools()
            MsgBox("عملیات با موفقیت انجام شد", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "")
        Catch ex As SqlException
            ' Error 15010 is reported as an information message rather than an error, with the
            ' command, connection and pools cleaned up first.
            If ex.Number = 15010 Then
                cmd.Dispose()
                cnn.Close()
                SqlClient.SqlConnection.ClearAllPools()
                MsgBox("دوره وجود ندارد", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "")
                Exit Sub
            End If
            MsgBox("امکان جداکردن فایل حاوی اطلاعات وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "Detach " & ex.Number)
            cnn.Close()
        End Try
    End Sub

    Private Sub btnPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPath.Click
        ' Only .mdf files are offered, which the three-character suffix swap below relies on.
        ofdSettings.Filter = "FarsDataFiles|*.mdf"
        If ofdSettings.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPath.Text = ofdSettings.FileName
            ' Drops the last three characters and appends LDF, so C:\Data\Fars.mdf becomes
            ' C:\Data\Fars.LDF. Attach passes this Tag as @filename2.
            txtPath.Tag = ofdSettings.FileName.Remove(ofdSettings.FileName.Length - 3)
            txtPath.Tag += "LDF"
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' End stops the whole application, so closing this dialog exits the program.
    ''' </summary>
    Private Sub frmSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hides the Custom panel and shrinks the form by its height, and txtDataSource_KeyUp
        ' reverses both.
        pnlBottom.Visible = False
        Me.Height -= pnlBottom.Height

        ' From here on, any failing line is skipped and the next one runs. A saved path shorter
        ' than three characters, an unreachable server or an empty Custom table leaves the
        ' affected controls at their current values.
        On Error Resume Next

        txtPath.Text = GetRegistryValue("Attach", "Path", "")
        ' Same .mdf-to-.LDF derivation as btnPath_Click, applied to the saved path.
        txtPath.Tag = txtPath.Text.Trim.Remove(txtPath.Text.Trim.Length - 3)
        txtPath.Tag += "LDF"

        ' Falls back to the local server "." and the database Fars when nothing was saved.
        txtDataSource.Text = GetRegistryValue("Attach", "DataSource", ".")

        txtInitialCatalog.Text = GetRegistryValue("Attach", "InitialCatalog", "Fars")

        cnn = New SqlClient.SqlConnection("Data Source=" & txtDataSource.Text.Trim & ";Initial Catalog=" & txtInitialCatalog.Text.Trim & ";Integrated Security=True")
        cnn.Open()
        cmd = New SqlClient.SqlCommand("select * from Custom", cnn)
        Dim drdr As SqlDataReader = cmd.ExecuteReader
        ' Only the first row of Custom is read, and Attach keeps the table at a single row.
        drdr.Read()
        cboProp1.Text = drdr.Item("Prop1")
        cboProp2.Text = drdr.Item("Prop2")
        cboProp3.Text = drdr.Item("Prop3")
        cboProp4.Text = drdr.Item("Prop4")
        cboProp5.Text = drdr.Item("Prop5")
        cboProp6.Text = drdr.Item("Prop6")
        ' Key columns hold 0 or 1 as written by Attach, and CBool treats any nonzero value as
        ' checked.
        chkKey1.Checked = CBool(drdr.Item("Key1"))
        chkKey2.Checked = CBool(drdr.Item("Key2"))
        chkKey3.Checked = CBool(drdr.Item("Key3"))
        chkKey4.Checked = CBool(drdr.Item("Key4"))
        chkKey5.Checked = CBool(drdr.Item("Key5"))
        chkKey6.Checked = CBool(drdr.Item("Key6"))
        drdr.Close()
        cmd.Dispose()
        cnn.Close()
        SqlClient.SqlConnection.ClearPool(cnn)
    End Sub

    ''' <summary>
    ''' Ctrl+Shift+F11 toggles pnlBottom. Height grows before the panel shows and shrinks after it
    ''' hides, staying in step with Load's initial shrink.
    ''' </summary>
    Private Sub txtDataSource_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDataSource.KeyUp
        If pnlBottom.Visible = False AndAlso e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.F11 Then
            Me.Height += pnlBottom.Height
            pnlBottom.Visible = True
        ElseIf pnlBottom.Visible AndAlso e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.F11 Then
            pnlBottom.Visible = False
            Me.Height -= pnlBottom.Height
        End If
    End Sub
End Class
