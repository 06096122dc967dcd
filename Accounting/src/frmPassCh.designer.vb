<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPassCh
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
        Me.lblRUPass = New System.Windows.Forms.Label()
        Me.lblUPass = New System.Windows.Forms.Label()
        Me.txtRUPass = New System.Windows.Forms.TextBox()
        Me.txtUPass = New System.Windows.Forms.TextBox()
        Me.txtOUPass = New System.Windows.Forms.TextBox()
        Me.lblOUPass = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 112)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(292, 38)
        Me.pnlBottom.TabIndex = 14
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
        'lblRUPass
        '
        Me.lblRUPass.AutoSize = True
        Me.lblRUPass.Location = New System.Drawing.Point(199, 80)
        Me.lblRUPass.Name = "lblRUPass"
        Me.lblRUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblRUPass.Size = New System.Drawing.Size(32, 13)
        Me.lblRUPass.TabIndex = 12
        Me.lblRUPass.Text = "تکرار:"
        '
        'lblUPass
        '
        Me.lblUPass.AutoSize = True
        Me.lblUPass.Location = New System.Drawing.Point(199, 53)
        Me.lblUPass.Name = "lblUPass"
        Me.lblUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblUPass.Size = New System.Drawing.Size(81, 13)
        Me.lblUPass.TabIndex = 10
        Me.lblUPass.Text = "کلمه عبور جديد:"
        '
        'txtRUPass
        '
        Me.txtRUPass.Location = New System.Drawing.Point(12, 77)
        Me.txtRUPass.MaxLength = 25
        Me.txtRUPass.Name = "txtRUPass"
        Me.txtRUPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtRUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRUPass.Size = New System.Drawing.Size(181, 21)
        Me.txtRUPass.TabIndex = 13
        Me.txtRUPass.UseSystemPasswordChar = True
        '
        'txtUPass
        '
        Me.txtUPass.Location = New System.Drawing.Point(12, 50)
        Me.txtUPass.MaxLength = 25
        Me.txtUPass.Name = "txtUPass"
        Me.txtUPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtUPass.Size = New System.Drawing.Size(181, 21)
        Me.txtUPass.TabIndex = 11
        Me.txtUPass.UseSystemPasswordChar = True
        '
        'txtOUPass
        '
        Me.txtOUPass.Location = New System.Drawing.Point(12, 12)
        Me.txtOUPass.MaxLength = 25
        Me.txtOUPass.Name = "txtOUPass"
        Me.txtOUPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOUPass.Size = New System.Drawing.Size(181, 21)
        Me.txtOUPass.TabIndex = 11
        Me.txtOUPass.UseSystemPasswordChar = True
        '
        'lblOUPass
        '
        Me.lblOUPass.AutoSize = True
        Me.lblOUPass.Location = New System.Drawing.Point(199, 15)
        Me.lblOUPass.Name = "lblOUPass"
        Me.lblOUPass.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblOUPass.Size = New System.Drawing.Size(91, 13)
        Me.lblOUPass.TabIndex = 10
        Me.lblOUPass.Text = "کلمه عبور قديمي:"
        '
        'frmPassCh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(292, 150)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblRUPass)
        Me.Controls.Add(Me.lblOUPass)
        Me.Controls.Add(Me.lblUPass)
        Me.Controls.Add(Me.txtRUPass)
        Me.Controls.Add(Me.txtOUPass)
        Me.Controls.Add(Me.txtUPass)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmPassCh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تغيير كلمه عبور"
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblRUPass As System.Windows.Forms.Label
    Friend WithEvents lblUPass As System.Windows.Forms.Label
    Friend WithEvents txtRUPass As System.Windows.Forms.TextBox
    Friend WithEvents txtUPass As System.Windows.Forms.TextBox
    Friend WithEvents txtOUPass As System.Windows.Forms.TextBox
    Friend WithEvents lblOUPass As System.Windows.Forms.Label
End Class
