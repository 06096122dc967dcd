' Lets the user pick a serial port and open it, then hides the form and starts a background thread
' that reads caller-ID text from the port. The thread builds up ASCII text until an "@" arrives,
' then takes a line number and a phone number from it. It looks the number up in Persons and shows
' the match in a notification balloon. AllThread is shared by the UI and the reader thread:
' opening sets it before the thread starts, and closing clears it and joins the thread before the
' port is closed.
Imports System.IO.Ports
Imports System
Imports System.Threading

Public Class frmCallerIDSettings
    ''' <summary>
    ''' Loop condition for onReceive; set only after the port opens and cleared in FormClosed.
    ''' </summary>
    Dim AllThread As Boolean = False
    Dim PortName As String
    Dim ReceiveThread As Thread

    Sub New()
        InitializeComponent()
        MdiParent = My.Forms.frmMain
        FillSerialCombo()
    End Sub
    Private Sub FillSerialCombo()
        Dim I As Short
        Dim NumPorts As Short = My.Computer.Ports.SerialPortNames.Count
        For I = 0 To NumPorts - 1
            cmbPortname.Items.Add(My.Computer.Ports.SerialPortNames(I))
        Next
        ' Setting the index raises SelectedIndexChanged, which fills PortName, so Open works
        ' without a manual choice; with no ports PortName stays Nothing.
        If NumPorts > 0 Then cmbPortname.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Runs on ReceiveThread until AllThread turns False.
    ''' </summary>
    Private Sub onReceive()
        Dim str As String = ""
        Dim j As Short = 0
        Do While AllThread
            ' Reads whenever at least one byte is waiting.
            If Serial.BytesToRead > 0 Then
                Dim intBytes As Short = Serial.BytesToRead
                Dim buffer As Byte()
                ReDim buffer(intBytes - 1)
                Serial.Read(buffer, 0, buffer.Length)
                ' Text builds up across reads, so a message split over several reads is joined
                ' before parsing.
                str = str & System.Text.Encoding.ASCII.GetString(buffer)
                ' Example: "x2123456@" has "@" at index 8, so Line becomes 2 and Phone becomes
                ' "123456": the first two characters and the last one are dropped. An "@" at index
                ' 0 does not count.
                If str.IndexOf("@") > 0 Then
                    Dim Line As Short = str.Substring(1, 1)
                    Dim Phone As String = str.Substring(2, str.Length - 3)
                    NIcon.BalloonTipTitle = Line
                    Dim dr As Data.SqlClient.SqlDataReader
                    Using cmd As New Data.SqlClient.SqlCommand
                        ' The same number is matched against home, work, mobile and fax columns;
                        ' the first row read wins.
                        cmd.CommandText = "select Code,PName,HAddress,SAddress from Persons where HTel=@Phone or STel=@Phone or MTel=@Phone or Fax=@Phone"
                        cmd.Parameters.AddWithValue("@Phone", Phone)
                        cmd.Connection = IxneVio.cnnAccounting
                        dr = cmd.ExecuteReader
                    End Using
                    Try
                        If (dr.Read) Then
                            NIcon.BalloonTipText = dr("Code") & vbNewLine & dr("PName") & vbNewLine & Phone & vbNewLine & dr("HAddress") & vbNewLine & dr("SAddress")
                        Else
                            NIcon.BalloonTipText = Phone
                        End If
                    Finally
                        dr.Close()
                    End Try
                    ' Shows the balloon for 60000 ms, either with the matched person or with just
                    ' the number.
                    If Not String.IsNullOrWhiteSpace(NIcon.BalloonTipText) Then
                        NIcon.ShowBalloonTip(60000)
                    End If
                    ' Clears the text after each message, including any bytes read after the "@".
                    str = ""
                End If
            End If
        Loop
    End Sub

    Private Sub cmbPortname_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPortname.SelectedIndexChanged
        PortName = cmbPortname.Text
    End Sub

    Private Sub btnOpenPort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenPort.Click
        Try
            Serial.PortName = PortName
            Serial.Open()
            ' Set before the thread starts so its loop does not exit at once.
            AllThread = True
            MsgBox("اتصال با موفقیت انجام شد", MsgBoxStyle.Information, "حسابداری فارس")
            Me.Hide()
            Dim thread1 As Thread = New Thread(New ThreadStart(AddressOf onReceive))
            ReceiveThread = thread1
            thread1.Start()
            NIcon.Visible = True
        Catch ex As UnauthorizedAccessException
            MessageBox.Show("پورت انتخاب شده توسط برنامه دیگری اشغال است" & vbNewLine & _
            "لطفا پورت را آزاد کرده و مجددا سعی کنید", "حسابداری فارس", MessageBoxButtons.OK, _
            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign, False)
        Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is IO.IOException
            MessageBox.Show(ex.Message, "حسابداری فارس", MessageBoxButtons.OK, _
            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign, False)
        End Try
    End Sub

    Private Sub btnClosePort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClosePort.Click
        ' Closing raises FormClosed, which does the shutdown.
        Me.Close()
    End Sub

    Private Sub frmCallerIDSettings_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        AllThread = False
        ' Joining before closing the port makes sure the reader has left its loop first.
        If ReceiveThread IsNot Nothing Then ReceiveThread.Join()
        NIcon.Visible = False
        If Serial.IsOpen Then Serial.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Hiding keeps the port, thread and icon alive; only closing the form stops them.
        Me.Hide()
    End Sub
End Class
