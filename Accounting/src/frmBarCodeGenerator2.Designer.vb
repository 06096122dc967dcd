<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarCodeGenerator2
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
        Me.Dbcocx = New AxDbcocxLib.AxDbcocx()
        Me.pbxBarCode = New System.Windows.Forms.PictureBox()
        CType(Me.Dbcocx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxBarCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Dbcocx
        '
        Me.Dbcocx.Location = New System.Drawing.Point(0, 0)
        Me.Dbcocx.Size = New System.Drawing.Size(99, 50)
        Me.Dbcocx.TabIndex = 1
        Me.Dbcocx.Name = "Dbcocx"
        '
        'pbxBarCode
        '
        Me.pbxBarCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxBarCode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbxBarCode.Location = New System.Drawing.Point(0, 66)
        Me.pbxBarCode.Size = New System.Drawing.Size(203, 85)
        Me.pbxBarCode.TabIndex = 3
        Me.pbxBarCode.TabStop = False
        Me.pbxBarCode.Name = "pbxBarCode"
        '
        'frmBarCodeGenerator2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(203, 151)
        Me.Controls.Add(Me.pbxBarCode)
        Me.Controls.Add(Me.Dbcocx)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ControlBox = False
        Me.Name = "frmBarCodeGenerator2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "frmBarCodeGenerator2"
        CType(Me.Dbcocx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxBarCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Dbcocx As AxDbcocxLib.AxDbcocx
    Friend WithEvents pbxBarCode As System.Windows.Forms.PictureBox
End Class
