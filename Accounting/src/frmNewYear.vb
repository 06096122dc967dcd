Option Compare Text
Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Closes the current fiscal year's books into a database of their own, the way frmSelYear finds
''' earlier years: a sub-folder of the data folder named by the year, holding a copy of the data
''' file attached as catalog + year (catalog Accounting and year 1402 give Accounting1402 in
''' Data\1402). The copy is made by BACKUP DATABASE and RESTORE DATABASE ... WITH MOVE. The current
''' database stays the working one ("جاری") for the new year.
''' </summary>
Public Class frmNewYear

    Friend Sub MeIni()
        ' The main window counts as one open form, so any other open window blocks the change.
        If Application.OpenForms.Count > 1 Then
            MsgBox("برای ایجاد سال مالی جدید ابتدا باید کلیه فرمها را ببندید", MsgBoxStyle.Critical, gMsgTitle)
            Exit Sub
        End If
        ' Only the current year's books can be closed.
        If Not CYear Then
            MsgBox("سال مالی جدید فقط از سال مالی جاری ایجاد می شود", MsgBoxStyle.Critical, gMsgTitle)
            Exit Sub
        End If

        ' The year offered is that of the latest document, or of today when there is none.
        Dim LastDate As Object = Nothing
        Using cmd As New SqlCommand("select max(IDate) from Sanad", cnnAccounting)
            LastDate = cmd.ExecuteScalar
        End Using
        If IsNothing(LastDate) OrElse IsDBNull(LastDate) OrElse LastDate.ToString.Length < 4 Then LastDate = frmMain.lblNow.Text
        txtYear.Text = LastDate.ToString.Substring(0, 4)

        Using Me
            ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The folder and file name of the current data file, from the connection string frmSelYear
    ''' reads. |DataDirectory| stands for the folder modMain sets. frmSelYear, frmReStore and
    ''' frmLogs find the data folder through it.
    ''' </summary>
    Friend Shared Function DataFile() As String
        Dim sb As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim DataDir As String = Convert.ToString(AppDomain.CurrentDomain.GetData("DataDirectory"))
        Dim f As String = sb.AttachDBFilename
        If String.IsNullOrWhiteSpace(f) Then Return Path.Combine(DataDir, sb.InitialCatalog & ".mdf")
        If f.StartsWith("|DataDirectory|", StringComparison.OrdinalIgnoreCase) Then f = Path.Combine(DataDir, f.Substring(15).TrimStart("\"c, "/"c))
        Return f
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim Year As String = txtYear.Text.Trim
        If Year.Length <> 4 OrElse Not Year.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
            MsgBox("سال مالی را به صورت چهار رقمی وارد نمایید", MsgBoxStyle.Critical, gMsgTitle)
            txtYear.Focus()
            Exit Sub
        End If

        Dim sb As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim Catalog As String = sb.InitialCatalog & Year
        Dim mdf As String = DataFile()
        Dim YearDir As String = Path.Combine(Path.GetDirectoryName(mdf), Year)
        If Directory.Exists(YearDir) Then
            MsgBox("سال مالی " & Year & " قبلا ایجاد شده است", MsgBoxStyle.Critical, gMsgTitle)
            txtYear.Focus()
            Exit Sub
        End If
        If MsgBox("اطلاعات سال جاری به عنوان سال مالی " & Year & " ذخیره می شود" & vbCrLf & vbCrLf & "آيا اين كار انجام شود؟",
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxRight, gMsgTitle) = MsgBoxResult.No Then Exit Sub

        Dim BackupFile As String = Path.Combine(YearDir, sb.InitialCatalog & ".BAK")
        MouseWait()
        Try
            Directory.CreateDirectory(YearDir)
            Using cmd As New SqlCommand("BACKUP DATABASE @DB TO DISK=@Path", cnnAccounting)
                cmd.CommandTimeout = 0
                cmd.Parameters.AddWithValue("@DB", cnnAccounting.Database)
                cmd.Parameters.AddWithValue("@Path", BackupFile)
                cmd.ExecuteNonQuery()
            End Using

            ' The logical names of the data and log files, as frmReStore reads them.
            Dim DataName As Object = String.Empty, LogName As Object = String.Empty
            Dim dt As New DataTable
            Using cmd As New SqlCommand("RESTORE FILELISTONLY FROM DISK=@Path", cnnAccounting)
                cmd.Parameters.AddWithValue("@Path", BackupFile)
                dt.Load(cmd.ExecuteReader)
            End Using
            For Each r As DataRow In dt.Rows
                If r("Type").ToString = "D" Then DataName = r("LogicalName")
                If r("Type").ToString = "L" Then LogName = r("LogicalName")
            Next

            ' The year is four digits, so the catalog name needs no escaping.
            Using cmd As New SqlCommand("RESTORE DATABASE [" & Catalog & "] FROM DISK=@Path WITH MOVE @DataName TO @DataFile, MOVE @LogName TO @LogFile", cnnAccounting)
                cmd.CommandTimeout = 0
                cmd.Parameters.AddWithValue("@Path", BackupFile)
                cmd.Parameters.AddWithValue("@DataName", DataName)
                cmd.Parameters.AddWithValue("@DataFile", Path.Combine(YearDir, Path.GetFileName(mdf)))
                cmd.Parameters.AddWithValue("@LogName", LogName)
                cmd.Parameters.AddWithValue("@LogFile", Path.Combine(YearDir, Path.GetFileNameWithoutExtension(mdf) & ".ldf"))
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception When TypeOf ex Is SqlException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            MouseUnWait()
            ' A folder left behind would hide the year in frmSelYear's list without a database.
            Try
                If Directory.Exists(YearDir) Then Directory.Delete(YearDir, True)
            Catch
            End Try
            MsgBox("خطایی در روند کار برنامه به وجود آمده است" & vbCrLf & "سال مالی جدید ایجاد نشد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, gMsgTitle)
            Exit Sub
        End Try
        ' The backup file is only the carrier of the copy.
        Try
            File.Delete(BackupFile)
        Catch
        End Try
        MouseUnWait()

        InsertToLog("ایجاد سال مالی " & Year, 4)
        MsgBox("اطلاعات سال مالی " & Year & " با موفقیت ذخیره شد" & vbCrLf & "این سال از طریق انتخاب سال مالی قابل مشاهده است", MsgBoxStyle.Information, gMsgTitle)
        btnClose.PerformClick()
    End Sub

    Private Sub txtYear_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtYear.KeyPress
        TextBoxFiltering("0123456789", e)
        FocusNextControl(sender.Parent, sender, e)
    End Sub

    Private Sub txtYear_GotFocus(sender As Object, e As EventArgs) Handles txtYear.GotFocus
        Sel(sender)
    End Sub
End Class
