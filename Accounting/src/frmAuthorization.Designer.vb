<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuthorization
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
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblUName = New System.Windows.Forms.Label()
        Me.lblUPass = New System.Windows.Forms.Label()
        Me.cboUName = New System.Windows.Forms.ComboBox()
        Me.txtUPass = New System.Windows.Forms.TextBox()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 78)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(292, 38)
        Me.pnlBottom.TabIndex = 4
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(93, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "ورود"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblUName
        '
        Me.lblUName.AutoSize = True
        Me.lblUName.Location = New System.Drawing.Point(199, 15)
        Me.lblUName.Name = "lblUName"
        Me.lblUName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUName.Size = New System.Drawing.Size(52, 13)
        Me.lblUName.TabIndex = 10
        Me.lblUName.Text = "نام کاربر:"
        '
        'lblUPass
        '
        Me.lblUPass.AutoSize = True
        Me.lblUPass.Location = New System.Drawing.Point(199, 44)
        Me.lblUPass.Name = "lblUPass"
        Me.lblUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUPass.Size = New System.Drawing.Size(56, 13)
        Me.lblUPass.TabIndex = 11
        Me.lblUPass.Text = "کلمه عبور:"
        '
        'cboUName
        '
        Me.cboUName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUName.Location = New System.Drawing.Point(12, 12)
        Me.cboUName.Name = "cboUName"
        Me.cboUName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboUName.Size = New System.Drawing.Size(181, 21)
        Me.cboUName.TabIndex = 2
        '
        'txtUPass
        '
        Me.txtUPass.Location = New System.Drawing.Point(12, 41)
        Me.txtUPass.MaxLength = 25
        Me.txtUPass.Name = "txtUPass"
        Me.txtUPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtUPass.Size = New System.Drawing.Size(181, 21)
        Me.txtUPass.TabIndex = 3
        Me.txtUPass.UseSystemPasswordChar = True
        '
        'frmAuthorization
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(292, 116)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblUName)
        Me.Controls.Add(Me.lblUPass)
        Me.Controls.Add(Me.cboUName)
        Me.Controls.Add(Me.txtUPass)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuthorization"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ورود به سیستم"
        Me.TopMost = True
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblUName As System.Windows.Forms.Label
    Friend WithEvents lblUPass As System.Windows.Forms.Label
    Friend WithEvents cboUName As System.Windows.Forms.ComboBox
    Friend WithEvents txtUPass As System.Windows.Forms.TextBox
End Class
