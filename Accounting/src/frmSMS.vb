' Lets the user connect to a modem through a serial port and send an SMS to people listed in the
' frmPerBed grid. MeIni restores the last saved port and shows the form. Connect applies the
' serial settings, opens the connection and, on success, enables the text boxes and the send
' buttons. Sending reads each row's MTel and Bed cells, and closing the form disconnects.
#Region " Option Statements "

Option Explicit On

#End Region

#Region " Imports Statements "

Imports System.Math
Imports System.ServiceModel

#End Region

Public Class frmSMS

#Region " Enums & Structures "
    
    ''' <summary>
    ''' One SMS component is shared by all handlers: it is configured in SetCommParameters, opened
    ''' by btnConnect_Click, used for sending and disconnected in FormClosed.
    ''' </summary>
    Dim sm As mCore.SMS = New mCore.SMSClass

#End Region

#Region " Initializations (Constructors) "

    Friend Sub MeIni()
        ' Restores the port index that is saved only after a successful connect; the default -1
        ' leaves no port selected.
        Me.cboPort.SelectedIndex = CInt(IxneVio.GetRegistryValue(Me.cboPort.Name, "SelectedIndex", -1))
        Me.MdiParent = frmMain
        Me.Show()
    End Sub

#End Region

#Region " SMS Handle "

    Public Sub SetCommParameters()
        ' Settings are changed only while disconnected, and the port is kept as before if no port
        ' is chosen.
        If sm.IsConnected = False Then
            If Me.cboPort.SelectedIndex >= 0 Then sm.Port = Me.cboPort.Text
            sm.BaudRate = 19200
            sm.DataBits = 8
            sm.Parity = "N"
            sm.StopBits = "1"
            sm.PIN = ""
            sm.DisableCheckPIN = False
        End If
    End Sub

    Private Sub btnConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        SetCommParameters()
        Call IxneVio.MouseWait()
        If sm.Connect = True Then
            Call IxneVio.MouseUnWait()
            IxneVio.SetRegistryValue(Me.cboPort.Name, "SelectedIndex", Me.cboPort.SelectedIndex, Microsoft.Win32.RegistryValueKind.String)
            ' The form title shows the component's SMSC value after connecting.
            Me.Text = sm.SMSC
            Me.txtBefore.Enabled = True
            Me.txtAfter.Enabled = True
            Me.btnAll.Enabled = True
            Me.btnSelected.Enabled = True
            sender.Enabled = Not True
        Else
            ' On failure the error code becomes the message box title, and the send controls stay
            ' disabled.
            MsgBox("امكان اتصال به مودم وجود ندارد" & vbCrLf & sm.ErrorDescription, MsgBoxStyle.Critical, sm.ErrorCode)
            Call IxneVio.MouseUnWait()
            Me.Text = ""
            Me.txtBefore.Enabled = False
            Me.txtAfter.Enabled = False
            Me.btnAll.Enabled = False
            Me.btnSelected.Enabled = False
        End If

    End Sub

    Private Sub btnSendSMS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAll.Click, btnSelected.Click
        sm.Character = 2

        Call IxneVio.MouseWait()
        Application.DoEvents()
        ' One handler serves both buttons. btnAll sends to every grid row and btnSelected only to
        ' the selected rows. Rows whose trimmed MTel is blank are skipped. Each message is
        ' txtBefore, a space, Bed formatted with strCur, a space, then txtAfter.
        If sender Is Me.btnAll Then
            For Each dr As DataGridViewRow In frmPerBed.dgv.Rows
                If dr.Cells("MTel").Value.ToString.Trim() <> "" Then
                    sm.SendSMS(dr.Cells("MTel").Value.ToString(), Me.txtBefore.Text.Trim & " " & Format(dr.Cells("Bed").Value, IxneVio.strCur) & " " & Me.txtAfter.Text.Trim, False)
                End If
            Next
        Else
            For Each dr As DataGridViewRow In frmPerBed.dgv.SelectedRows
                If dr.Cells("MTel").Value.ToString.Trim() <> "" Then
                    sm.SendSMS(dr.Cells("MTel").Value.ToString(), Me.txtBefore.Text.Trim & " " & Format(dr.Cells("Bed").Value, IxneVio.strCur) & " " & Me.txtAfter.Text.Trim, False)
                End If
            Next
        End If
        Call IxneVio.MouseUnWait()
        Application.DoEvents()
    End Sub

    Private Sub frmSMS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the modem connection when the form closes.
        sm.Disconnect()
    End Sub

#End Region

End Class
