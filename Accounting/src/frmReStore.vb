' Restores the accounting database from a chosen backup file, either over the current year's data
' file or as a copy in a prior year's sub-folder. MeIni loads the year list and the saved backup
' folder, then shows the form as a dialog. Editing the folder fills the file list, and btnOK_Click
' reads the backup's logical file names before building and running the RESTORE command. The app
' connection is closed while the restore runs and is reopened afterwards.
Option Compare Text
Imports System.IO
Public Class frmReStore

    Sub MeIni()
        ' Refuses to run while more than one form is open.
        If Application.OpenForms.Count > 1 Then
            MsgBox("برای بازیابی اطلاعات ابتدا باید کلیه فرمها را ببندید", MsgBoxStyle.Critical, gMsgTitle)
            Exit Sub
        End If
        If Not RCheck(CurrentUser_Value, 9002, True) Then Exit Sub
        Dim ConnStr As SqlClient.SqlConnectionStringBuilder = New SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))

        Dim sDatabasePath As String = frmNewYear.DataFile()
        If sDatabasePath <> "" Then
            ' Trims the data file path back to its folder, so "C:\Data\Acc.mdf" becomes
            ' "C:\Data\". The year folders are listed from that folder.
            While sDatabasePath <> "" AndAlso Not sDatabasePath.EndsWith(IO.Path.DirectorySeparatorChar)
                sDatabasePath = sDatabasePath.Substring(0, sDatabasePath.Length - 1)
            End While
        End If
        Dim sDirectories() As String = System.IO.Directory.GetDirectories(sDatabasePath)
        ' Index 0 stands for the current year. btnOK_Click relies on this position to choose
        ' between restoring over the live file and restoring into a year folder.
        cboYears.Items.Add("جاری")
        For i As Integer = 0 To sDirectories.Length - 1
            ' Each year is a sub-folder of the data folder, named by the year.
            cboYears.Items.Add(IO.Path.GetFileName(sDirectories(i)))
        Next
        cboYears.SelectedIndex = 0
        ' If the registry read fails, the folder box is simply left empty.
        On Error Resume Next

        txtPath.Text = GetRegistryValue("BackUp", "Path1", "")
        On Error GoTo 0
        ' After a restore that ends in OK, the authorization form is shown.
        If Me.ShowDialog = Windows.Forms.DialogResult.OK Then

            Using frm As New frmAuthorization
                frm.ShowDialog()
            End Using
        End If

    End Sub


    Private Sub btnPath_Click(sender As Object, e As EventArgs) Handles btnPath.Click
        fbdReStore.Description = "لطفا مسیر فایل ذخیره را انتخاب نمایید"
        If fbdReStore.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPath.Text = fbdReStore.SelectedPath
            cboFileName.Focus()
        End If
    End Sub

    Private Shared Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Names the restore and locks the form on the backup as
    ''' "&lt;folder&gt;\&lt;name&gt;.HFBF.BAK", taking the name from cboFileName.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If cboFileName.Text = "" Then
            MsgBox("لطفا فایل ذخیره را انتخاب نمایید", MsgBoxStyle.Critical, gMsgTitle)
            cboFileName.Focus()
            Return
        End If

        MouseWait()
        InsertToLog("بازیابی اطلاعات", 2)

        Dim MasterCnn As New SqlClient.SqlConnection("Data Source=" & cnnAccounting.DataSource & ";Initial Catalog=master;Integrated Security=True")
        Try
            ' Closing the app connection and clearing the pools keeps pooled connections from
            ' holding the database open, since SQL Server needs exclusive use of it to restore.
            cnnAccounting.Close()
            SqlClient.SqlConnection.ClearAllPools()
            MasterCnn.Open()
            Dim sDataLogicalName As Object = String.Empty
            Dim sDataLogName As Object = String.Empty
            Using ta As New DataSet
                ' If the file list cannot be read, Exit Sub still runs the Finally block, so the
                ' app connection is reopened.
                If Not LoadData(String.Format("RESTORE FILELISTONLY FROM DISK='{0}\{1}.HFBF.BAK'", SqlText(txtPath.Text), SqlText(cboFileName.Text)), "Restore", ta, MasterCnn, True) Then Exit Sub
                For Each tR As DataRow In ta.Tables("Restore").Rows
                    ' RESTORE FILELISTONLY returns one row per file, with type D for data and L
                    ' for log. The last row of each type wins.
                    If tR("Type") = "D" Then sDataLogicalName = tR("LogicalName")
                    If tR("Type") = "L" Then sDataLogName = tR("LogicalName")
                Next
            End Using
            Dim ConnStr As SqlClient.SqlConnectionStringBuilder = New SqlClient.SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
            ConnStr.AttachDBFilename = frmNewYear.DataFile()
            Using cmd As New SqlClient.SqlCommand(String.Empty, MasterCnn)
                If cboYears.SelectedIndex = 0 Then 'سال جاری
                    cmd.CommandText = String.Format("RESTORE DATABASE {0} FROM DISK='{1}\{2}.HFBF.BAK' WITH MOVE '{3}' TO '{4}', MOVE '{5}' TO '{6}\{7}.ldf'",
                                                    ConnStr.InitialCatalog, SqlText(txtPath.Text), SqlText(cboFileName.Text), SqlText(sDataLogicalName), SqlText(ConnStr.AttachDBFilename),
                                                    SqlText(sDataLogName), SqlText(IO.Path.GetDirectoryName(ConnStr.AttachDBFilename)), SqlText(IO.Path.GetFileNameWithoutExtension(ConnStr.AttachDBFilename)))
                Else 'سالهای قبل
                    ' For a year folder named "Y2", the database becomes the catalog name plus
                    ' "Y2". Its data and log files are moved to "<data folder>\Y2\" and keep the
                    ' live file's base name.
                    cmd.CommandText = String.Format("RESTORE DATABASE {0}{9} FROM DISK='{1}\{2}.HFBF.BAK' WITH MOVE '{3}' TO '{4}\{9}\{5}', MOVE '{6}' TO '{7}\{9}\{8}.ldf'",
                                                    ConnStr.InitialCatalog, SqlText(txtPath.Text), SqlText(cboFileName.Text), SqlText(sDataLogicalName),
                                                    SqlText(IO.Path.GetDirectoryName(ConnStr.AttachDBFilename)), SqlText(IO.Path.GetFileName(ConnStr.AttachDBFilename)),
                                                    SqlText(sDataLogName), SqlText(IO.Path.GetDirectoryName(ConnStr.AttachDBFilename)), SqlText(IO.Path.GetFileNameWithoutExtension(ConnStr.AttachDBFilename)), cboYears.Text)

                End If
                ' Adds REPLACE to the WITH options, so the restore may overwrite an existing
                ' database.
                If chkWithReplace.Checked Then cmd.CommandText &= ",REPLACE"
                If MsgBox("با انجام اين عمل کليه اطلاعات حسابداري حذف خواهد شد و" & vbCrLf & _
                          "اطلاعات شما به اطلاعات تاريخ نسخه پشتيبان بر مي گردد" & vbCrLf & vbCrLf & _
                          "آيا اين كار انجام شود؟", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, gMsgTitle) = MsgBoxResult.No Then
                    ' Answering No here also passes through Finally, and the form stays open.
                    Exit Sub
                End If
                cmd.ExecuteNonQuery()

                MsgBox("بازیابی اطلاعات با موفقیت انجام شد", MsgBoxStyle.Information, gMsgTitle)
            End Using
        Catch er As SqlClient.SqlException
            MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbCrLf & _
                   "بازیابی اطلاعات انجام نشد" & vbCrLf & _
                   er.Message, MsgBoxStyle.Critical, er.Number)
            Exit Sub
        Finally
            ' Runs on success, on a SQL error and on every early exit. The master connection is
            ' released, the pools are cleared again, and the app connection is reopened.
            If MasterCnn.State = ConnectionState.Open Then MasterCnn.Close()
            MasterCnn.Dispose()
            SqlClient.SqlConnection.ClearAllPools()
            cnnAccounting.Open()
            MouseUnWait()
        End Try

        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub txtPath_TextChanged(sender As Object, e As EventArgs) Handles txtPath.TextChanged
        cboFileName.Items.Clear()
        On Error Resume Next
        Dim FileName As String
        FileName = Dir(txtPath.Text & "\*.HFBF.BAK")
        While FileName <> ""
            ' Strips the 9-character ".HFBF.BAK" suffix, so "Daily.HFBF.BAK" is listed as "Daily".
            ' btnOK_Click adds the suffix back.
            cboFileName.Items.Add(FileName.Substring(0, FileName.Length - 9))
            FileName = Dir()
        End While
    End Sub
    Private Sub frmReStore_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its handle is gone, unless disposal is already under way.
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub cboYears_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboYears.KeyPress
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub cboYears_KeyUp(sender As Object, e As KeyEventArgs) Handles cboYears.KeyUp
        ' Ctrl+Shift+F11 shows the REPLACE check box.
        If e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.F11 Then
            chkWithReplace.Visible = True
        End If
    End Sub
End Class
