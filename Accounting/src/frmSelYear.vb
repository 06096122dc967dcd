' Lets the user pick a fiscal year and points the shared accounting connection at it. MeIni fills
' the list with a "current" entry plus one entry per folder beside the data file, restores the
' last choice from the registry and shows the form modally. btnOK_Click then rebuilds the
' connection, opens it, saves the choice and logs the change.
Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class frmSelYear

    Friend Sub MeIni()

        ' Stops when any other form is open, because btnOK_Click closes and replaces the shared
        ' connection.
        If Application.OpenForms.Count > 1 Then
            MsgBox("برای انتخاب سال مالی ابتدا باید کلیه فرمها را ببندید", vbCritical, "حسابداری نمونه")
            Exit Sub
        End If

        Dim sb As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        Dim sPath As String

        sPath = frmNewYear.DataFile()
        ' Drops characters from the end until a separator remains, so "D:\Data\Acc.mdf" becomes
        ' "D:\Data\".
        Do While Not sPath.EndsWith(IO.Path.DirectorySeparatorChar)
            sPath = sPath.Substring(0, sPath.Length - 1)

        Loop

        Dim aDirs() As String
        aDirs = System.IO.Directory.GetDirectories(sPath)

        cboYears.Items.Add("جاری")
        For iCount As Integer = 0 To aDirs.Length - 1

            cboYears.Items.Add(IO.Path.GetFileName(aDirs(iCount)))

        Next

        ' A stored index outside the list would throw, so errors are skipped and the default
        ' stays.
        On Error Resume Next
        cboYears.SelectedIndex = GetRegistryValue("SelYear", "cboYears", 0)

        If CYear Then
            cboYears.SelectedIndex = 0
        End If

        On Error GoTo 0

        ShowDialog()
    End Sub

    Private Sub frmSelYear_HandleDestroyed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        cnnAccounting.Close()
        ' Clearing the pools stops a pooled connection to the previous catalog from being reused.
        SqlConnection.ClearAllPools()

        Dim sb As New SqlConnectionStringBuilder(GetConnString("DaltanorCS"))
        ' Index 0 keeps the configured catalog; any other entry appends its folder name, so "Acc"
        ' with folder "Y2" gives "Acc" & "Y2".
        If cboYears.SelectedIndex = 0 Then
            cnnAccounting.ConnectionString = "Data Source=" & sb.DataSource & ";Initial Catalog=" & sb.InitialCatalog & ";Integrated Security=True"
        Else
            cnnAccounting.ConnectionString = "Data Source=" & sb.DataSource & ";Initial Catalog=" & sb.InitialCatalog & cboYears.Text & ";Integrated Security=True"
        End If

        CYear = True
        ' CheckUpdates runs only for non-current years, after the connection string has been
        ' switched.
        If cboYears.SelectedIndex > 0 Then
            CYear = False
            Database.CheckUpdates()
        End If

        If cnnAccounting.State <> ConnectionState.Open Then cnnAccounting.Open()

        SetRegistryValue("SelYear", "cboYears", cboYears.SelectedIndex, Microsoft.Win32.RegistryValueKind.String)
        frmMain.lblYear.Text = "سال مالی " & cboYears.Text

        InsertToLog("تغییر سال مالی", 4)
        btnClose.PerformClick()

    End Sub

End Class
