' Sends an SMS to every row of a table of mobile numbers through the SydevioSms service client,
' building each text from the form's boxes and the row's columns according to a mode number given
' to the constructor. The constructor lays out the text boxes for that mode and fills the login
' fields from registry values. Sending first checks the account credit through TestCredit, then
' sends row by row, and only after every row succeeds saves the user name and sender number back
' to the registry.
Imports Microsoft.Win32

Public Class frmSydevioSms
    ''' <summary>
    ''' Mode 0 and 2 wrap each row's Bed value in the before and after texts, 1 and 4 send txtAfter
    ''' unchanged to every row, and 3 sends the row's Comment plus a line break and txtAfter.
    ''' </summary>
    Private SmType As UInt16

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Modes 3 and 4 read Comment from row 0, so the table needs at least one row then; in mode 3
    ''' the text left after removing the greeting must keep at least one character, or Remove
    ''' throws.
    ''' </summary>
    Sub New(_MobileNos As DataTable, _SmType As UInt16)

        ' This call is required by the designer.
        InitializeComponent()
        MobileNos = _MobileNos
        ' Add any initialization after the InitializeComponent() call.
        SmType = _SmType
        If SmType = 1 Then
            lblBefore.Visible = False
            txtBefore.Visible = False
            lblAfter.Text = "متن پیامک"
            txtAfter.Clear()
        End If
        If SmType = 4 Then
            lblBefore.Visible = False
            lblAfter.Visible = False
            txtBefore.Visible = False
            txtAfter.ReadOnly = True
            txtAfter.Text = MobileNos.Rows(0).Item("Comment").ToString
            txtAfter.Left = 5
            txtAfter.Width = lblAfter.Right
            txtAfter.Top -= 15
        End If
        If SmType = 2 Then
            txtAfter.Text = txtAfter.Text.Replace("ريال", String.Empty)
        End If
        If SmType = 3 Then
            lblBefore.Visible = False
            txtBefore.ReadOnly = True
            txtBefore.Text = MobileNos.Rows(0).Item("Comment").ToString.Replace("با سلام", String.Empty).Remove(0, 1)
            txtBefore.Left = 5
            txtBefore.Width = lblBefore.Right
            txtBefore.Top -= 15
            txtBefore.Height *= 2
            txtAfter.Clear()
        End If

        txtUName.Text = GetRegistryValue("sms", "UName", txtUName.Text.Trim)
        txtPass.Text = GetRegistryValue("sms", "Pass", txtPass.Text)
        txtFrom.Text = GetRegistryValue("sms", "No", txtFrom.Text.Trim)

    End Sub
    Dim MobileNos As DataTable = New DataTable
    Private s As SydevioSms.smsserverPortTypeClient = New SydevioSms.smsserverPortTypeClient()
    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        Dim Tedad As String
        Tedad = TestCredit(txtUName.Text.Trim, txtPass.Text, False)

        Try
            ' A non-numeric reply, such as a service error text, raises FormatException and is
            ' shown instead; a failed call returns 0, which counts as too little credit since 0 <
            ' 40.
            If Convert.ToInt64(Tedad) < 40 Then
                MsgBox("عدم اعتبار کافی", MsgBoxStyle.Critical, "حسابداری نمونه")
                Exit Sub
            End If
        Catch ex As FormatException
            MsgBox(Tedad, MsgBoxStyle.Critical, "حسابداری نمونه")
            Exit Sub
        End Try

        MouseWait()
        Application.DoEvents()
        ' Mono's service channel hands its replies to the calling thread's context, which this
        ' waiting thread does not run, so a call could wait out its timeout: the calls are made
        ' without the context.
        Dim ctx = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            ' This value is used only by modes 1 and 4, whose message is the same for each row.
            Dim s1 As String = txtAfter.Text.Trim
            For Each r As DataRow In MobileNos.Rows
                If SmType = 0 Then
                    s1 = txtBefore.Text.Trim + " " + r.Item("Bed") + " " + txtAfter.Text.Trim
                End If

                If SmType = 2 Then
                    ' RDate is joined to the after text with no space, so "1400/01/05" and "ریال"
                    ' give "1400/01/05ریال".
                    s1 = txtBefore.Text.Trim + " " + r.Item("Bed") + " به تاریخ سررسید " + r.Item("RDate") + txtAfter.Text.Trim
                End If
                If SmType = 3 Then
                    s1 = r.Item("Comment") & Chr(13) & Chr(10) & txtAfter.Text.Trim
                End If

                s.SendSMS(txtFrom.Text, r.Item("No").ToString().Trim(), s1, "", txtUName.Text.Trim, txtPass.Text)
            Next
        Catch ex As ArgumentException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "حسابداری نمونه")
            Exit Sub
        Catch
            MsgBox("خطا در ارسال", MsgBoxStyle.Critical, "حسابداری نمونه")
            Exit Sub
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(ctx)
            MouseUnWait()
            Application.DoEvents()
        End Try
        SetRegistryValue("sms", "UName", txtUName.Text.Trim, RegistryValueKind.String)
        SetRegistryValue("sms", "No", txtFrom.Text.Trim, RegistryValueKind.String)
        MsgBox("ارسال با موفقیت انجام شد", MsgBoxStyle.Information, "حسابداری نمونه")
    End Sub

    Private Sub Credit_Click(sender As Object, e As EventArgs) Handles Credit.Click
        TestCredit(txtUName.Text.Trim, txtPass.Text)
    End Sub
    Function TestCredit(ByVal UName As String, ByVal Pass As String, Optional ByVal msg As Boolean = True) As String
        MouseWait()
        ' Without the thread's context, as in btnSend_Click.
        Dim ctx = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            Dim t As Object
            t = s.GetCredit(UName, Pass)
            ' A numeric reply becomes Int64, and the String return type turns it back into text;
            ' any other reply is returned as it came.
            If IsNumeric(t) Then t = Convert.ToInt64(t)

            If msg = True Then MsgBox(t)
            Return t
        Catch ex As Exception
            MsgBox("Error!")
            Return 0
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(ctx)
            MouseUnWait()
        End Try
    End Function


    Private Sub frmSydevioSms_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus goes to the password because the other fields may already be filled from the
        ' registry.
        txtPass.Focus()
    End Sub
End Class
