<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUInsert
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
        Me.txtUName = New System.Windows.Forms.TextBox()
        Me.txtUPass = New System.Windows.Forms.TextBox()
        Me.txtRUPass = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.lblUName = New System.Windows.Forms.Label()
        Me.lblUPass = New System.Windows.Forms.Label()
        Me.lblRUPass = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtUName
        '
        Me.txtUName.Location = New System.Drawing.Point(12, 12)
        Me.txtUName.MaxLength = 60
        Me.txtUName.Name = "txtUName"
        Me.txtUName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtUName.Size = New System.Drawing.Size(205, 21)
        Me.txtUName.TabIndex = 1
        '
        'txtUPass
        '
        Me.txtUPass.Location = New System.Drawing.Point(12, 64)
        Me.txtUPass.MaxLength = 25
        Me.txtUPass.Name = "txtUPass"
        Me.txtUPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtUPass.Size = New System.Drawing.Size(206, 21)
        Me.txtUPass.TabIndex = 6
        Me.txtUPass.UseSystemPasswordChar = True
        '
        'txtRUPass
        '
        Me.txtRUPass.Location = New System.Drawing.Point(12, 91)
        Me.txtRUPass.MaxLength = 25
        Me.txtRUPass.Name = "txtRUPass"
        Me.txtRUPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtRUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRUPass.Size = New System.Drawing.Size(206, 21)
        Me.txtRUPass.TabIndex = 8
        Me.txtRUPass.UseSystemPasswordChar = True
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(170, 41)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkActive.Size = New System.Drawing.Size(47, 17)
        Me.chkActive.TabIndex = 4
        Me.chkActive.Text = "فعال"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'lblUName
        '
        Me.lblUName.AutoSize = True
        Me.lblUName.Location = New System.Drawing.Point(223, 15)
        Me.lblUName.Name = "lblUName"
        Me.lblUName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUName.Size = New System.Drawing.Size(57, 13)
        Me.lblUName.TabIndex = 0
        Me.lblUName.Text = "نام کاربری:"
        '
        'lblUPass
        '
        Me.lblUPass.AutoSize = True
        Me.lblUPass.Location = New System.Drawing.Point(224, 67)
        Me.lblUPass.Name = "lblUPass"
        Me.lblUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUPass.Size = New System.Drawing.Size(56, 13)
        Me.lblUPass.TabIndex = 5
        Me.lblUPass.Text = "کلمه عبور:"
        '
        'lblRUPass
        '
        Me.lblRUPass.AutoSize = True
        Me.lblRUPass.Location = New System.Drawing.Point(239, 94)
        Me.lblRUPass.Name = "lblRUPass"
        Me.lblRUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblRUPass.Size = New System.Drawing.Size(32, 13)
        Me.lblRUPass.TabIndex = 7
        Me.lblRUPass.Text = "تکرار:"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(12, 39)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(47, 21)
        Me.txtID.TabIndex = 10
        Me.txtID.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 118)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(292, 38)
        Me.pnlBottom.TabIndex = 9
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
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmUInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 156)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.lblRUPass)
        Me.Controls.Add(Me.lblUPass)
        Me.Controls.Add(Me.lblUName)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.txtRUPass)
        Me.Controls.Add(Me.txtUPass)
        Me.Controls.Add(Me.txtUName)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmUInsert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تعریف کاربر"
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUName As System.Windows.Forms.TextBox
    Friend WithEvents txtUPass As System.Windows.Forms.TextBox
    Friend WithEvents txtRUPass As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents lblUName As System.Windows.Forms.Label
    Friend WithEvents lblUPass As System.Windows.Forms.Label
    Friend WithEvents lblRUPass As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
