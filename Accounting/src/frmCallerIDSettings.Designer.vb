<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCallerIDSettings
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCallerIDSettings))
        Me.btnOpenPort = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbPortname = New System.Windows.Forms.ComboBox()
        Me.btnClosePort = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Serial = New System.IO.Ports.SerialPort(Me.components)
        Me.NIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SuspendLayout()
        '
        'btnOpenPort
        '
        Me.btnOpenPort.Location = New System.Drawing.Point(181, 56)
        Me.btnOpenPort.Name = "btnOpenPort"
        Me.btnOpenPort.Size = New System.Drawing.Size(91, 22)
        Me.btnOpenPort.TabIndex = 2
        Me.btnOpenPort.Text = "اتصال کالرآیدی"
        Me.btnOpenPort.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(228, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "نام پورت"
        '
        'cmbPortname
        '
        Me.cmbPortname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPortname.FormattingEnabled = True
        Me.cmbPortname.Location = New System.Drawing.Point(12, 15)
        Me.cmbPortname.Name = "cmbPortname"
        Me.cmbPortname.Size = New System.Drawing.Size(210, 21)
        Me.cmbPortname.Sorted = True
        Me.cmbPortname.TabIndex = 1
        '
        'btnClosePort
        '
        Me.btnClosePort.Location = New System.Drawing.Point(85, 56)
        Me.btnClosePort.Name = "btnClosePort"
        Me.btnClosePort.Size = New System.Drawing.Size(90, 22)
        Me.btnClosePort.TabIndex = 3
        Me.btnClosePort.Text = "قطع اتصال"
        Me.btnClosePort.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(12, 56)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 22)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Serial
        '
        Me.Serial.BaudRate = 1200
        '
        'NIcon
        '
        Me.NIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NIcon.Icon = CType(resources.GetObject("NIcon.Icon"), System.Drawing.Icon)
        '
        'frmCallerIDSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 101)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnClosePort)
        Me.Controls.Add(Me.btnOpenPort)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbPortname)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmCallerIDSettings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تنظیمات کالرآیدی"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOpenPort As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPortname As System.Windows.Forms.ComboBox
    Friend WithEvents btnClosePort As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Serial As System.IO.Ports.SerialPort
    Friend WithEvents NIcon As System.Windows.Forms.NotifyIcon
End Class
