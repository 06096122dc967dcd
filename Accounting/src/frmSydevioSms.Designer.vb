<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSydevioSms
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.Credit = New System.Windows.Forms.Button()
        Me.txtBefore = New System.Windows.Forms.TextBox()
        Me.txtAfter = New System.Windows.Forms.TextBox()
        Me.lblAfter = New System.Windows.Forms.Label()
        Me.lblBefore = New System.Windows.Forms.Label()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.txtUName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(358, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "شماره خط:"
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(96, 71)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(257, 21)
        Me.txtFrom.TabIndex = 5
        Me.txtFrom.Text = "+98"
        '
        'Credit
        '
        Me.Credit.Location = New System.Drawing.Point(12, 69)
        Me.Credit.Name = "Credit"
        Me.Credit.Size = New System.Drawing.Size(78, 23)
        Me.Credit.TabIndex = 6
        Me.Credit.Text = "اعتبار سنجی"
        Me.Credit.UseVisualStyleBackColor = True
        '
        'txtBefore
        '
        Me.txtBefore.Location = New System.Drawing.Point(12, 120)
        Me.txtBefore.Multiline = True
        Me.txtBefore.Name = "txtBefore"
        Me.txtBefore.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBefore.Size = New System.Drawing.Size(287, 21)
        Me.txtBefore.TabIndex = 8
        Me.txtBefore.Text = "ميزان بدهي شما مبلغ"
        '
        'txtAfter
        '
        Me.txtAfter.Location = New System.Drawing.Point(12, 157)
        Me.txtAfter.Multiline = True
        Me.txtAfter.Name = "txtAfter"
        Me.txtAfter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAfter.Size = New System.Drawing.Size(287, 91)
        Me.txtAfter.TabIndex = 10
        Me.txtAfter.Text = "ريال ميباشد. لطفا نسبت به پرداخت بدهي خود اقدام نماييد."
        '
        'lblAfter
        '
        Me.lblAfter.AutoSize = True
        Me.lblAfter.Location = New System.Drawing.Point(305, 160)
        Me.lblAfter.Name = "lblAfter"
        Me.lblAfter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAfter.Size = New System.Drawing.Size(111, 13)
        Me.lblAfter.TabIndex = 9
        Me.lblAfter.Text = "متن بعد از مبلغ بدهي:"
        Me.lblAfter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBefore
        '
        Me.lblBefore.AutoSize = True
        Me.lblBefore.Location = New System.Drawing.Point(305, 123)
        Me.lblBefore.Name = "lblBefore"
        Me.lblBefore.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBefore.Size = New System.Drawing.Size(113, 13)
        Me.lblBefore.TabIndex = 7
        Me.lblBefore.Text = "متن قبل از مبلغ بدهي:"
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(115, 297)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSend.Size = New System.Drawing.Size(96, 23)
        Me.btnSend.TabIndex = 11
        Me.btnSend.Text = "ارسال پیامک"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'txtUName
        '
        Me.txtUName.Location = New System.Drawing.Point(12, 12)
        Me.txtUName.Name = "txtUName"
        Me.txtUName.Size = New System.Drawing.Size(341, 21)
        Me.txtUName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(359, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "نام کاربری:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(359, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "کلمه عبور:"
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(12, 39)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(341, 21)
        Me.txtPass.TabIndex = 3
        Me.txtPass.UseSystemPasswordChar = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(34, 297)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSydevioSms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(477, 332)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.txtUName)
        Me.Controls.Add(Me.txtBefore)
        Me.Controls.Add(Me.txtAfter)
        Me.Controls.Add(Me.lblAfter)
        Me.Controls.Add(Me.lblBefore)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.Credit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmSydevioSms"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ارسال پیامک"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label3 As Label
    Friend WithEvents txtFrom As TextBox
    Friend WithEvents Credit As Button
    Friend WithEvents txtBefore As TextBox
    Friend WithEvents txtAfter As TextBox
    Friend WithEvents lblAfter As Label
    Friend WithEvents lblBefore As Label
    Friend WithEvents btnSend As Button
    Friend WithEvents txtUName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPass As TextBox
    Friend WithEvents btnCancel As Button
End Class
