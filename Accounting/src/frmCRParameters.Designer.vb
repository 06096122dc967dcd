<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCRParameters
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
        Me.lblPName = New System.Windows.Forms.Label
        Me.txtPValue = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.lblPromptText = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblPName
        '
        Me.lblPName.Location = New System.Drawing.Point(12, 9)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(265, 13)
        Me.lblPName.TabIndex = 0
        Me.lblPName.Text = "Label1"
        '
        'txtPValue
        '
        Me.txtPValue.Location = New System.Drawing.Point(12, 66)
        Me.txtPValue.Name = "txtPValue"
        Me.txtPValue.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPValue.Size = New System.Drawing.Size(265, 21)
        Me.txtPValue.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(12, 100)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "بعدی >"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Enabled = False
        Me.btnPrevious.Location = New System.Drawing.Point(93, 100)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnPrevious.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevious.TabIndex = 2
        Me.btnPrevious.Text = "< قبلی"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'lblPromptText
        '
        Me.lblPromptText.Location = New System.Drawing.Point(12, 30)
        Me.lblPromptText.Name = "lblPromptText"
        Me.lblPromptText.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPromptText.Size = New System.Drawing.Size(265, 30)
        Me.lblPromptText.TabIndex = 0
        Me.lblPromptText.Text = "Label1"
        '
        'frmCRParameters
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 134)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtPValue)
        Me.Controls.Add(Me.lblPromptText)
        Me.Controls.Add(Me.lblPName)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmCRParameters"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "وارد كردن پارامترها"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents txtPValue As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents lblPromptText As System.Windows.Forms.Label
End Class
