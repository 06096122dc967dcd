<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSMS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnAll = New System.Windows.Forms.Button
        Me.cboPort = New System.Windows.Forms.ComboBox
        Me.btnConnect = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAfter = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBefore = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnSelected = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnAll
        '
        Me.btnAll.Enabled = False
        Me.btnAll.Location = New System.Drawing.Point(185, 223)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnAll.Size = New System.Drawing.Size(96, 23)
        Me.btnAll.TabIndex = 7
        Me.btnAll.Text = "ارسال براي همه"
        Me.btnAll.UseVisualStyleBackColor = True
        '
        'cboPort
        '
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5"})
        Me.cboPort.Location = New System.Drawing.Point(86, 12)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(129, 21)
        Me.cboPort.TabIndex = 1
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(86, 39)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnConnect.Size = New System.Drawing.Size(129, 23)
        Me.btnConnect.TabIndex = 2
        Me.btnConnect.Text = "اتصال به مودم"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(221, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "درگاه مودم:"
        '
        'txtAfter
        '
        Me.txtAfter.Enabled = False
        Me.txtAfter.Location = New System.Drawing.Point(12, 126)
        Me.txtAfter.Multiline = True
        Me.txtAfter.Name = "txtAfter"
        Me.txtAfter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAfter.Size = New System.Drawing.Size(269, 91)
        Me.txtAfter.TabIndex = 6
        Me.txtAfter.Text = "ريال ميباشد. لطفا نسبت به پرداخت بدهي خود اقدام نماييد."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(171, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "متن قبل از مبلغ بدهي:"
        '
        'txtBefore
        '
        Me.txtBefore.Enabled = False
        Me.txtBefore.Location = New System.Drawing.Point(12, 79)
        Me.txtBefore.Name = "txtBefore"
        Me.txtBefore.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBefore.Size = New System.Drawing.Size(153, 21)
        Me.txtBefore.TabIndex = 4
        Me.txtBefore.Text = "ميزان بدهي شما مبلغ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(169, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "متن بعد از مبلغ بدهي:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSelected
        '
        Me.btnSelected.Enabled = False
        Me.btnSelected.Location = New System.Drawing.Point(12, 223)
        Me.btnSelected.Name = "btnSelected"
        Me.btnSelected.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnSelected.Size = New System.Drawing.Size(167, 23)
        Me.btnSelected.TabIndex = 8
        Me.btnSelected.Text = "ارسال براي رديفهاي انتخاب شده"
        Me.btnSelected.UseVisualStyleBackColor = True
        '
        'frmSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 252)
        Me.Controls.Add(Me.txtBefore)
        Me.Controls.Add(Me.txtAfter)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboPort)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.btnSelected)
        Me.Controls.Add(Me.btnAll)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmSMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAll As System.Windows.Forms.Button
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAfter As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBefore As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSelected As System.Windows.Forms.Button
End Class
