<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.pbxLoGo = New System.Windows.Forms.PictureBox()
        Me.ofdStart = New System.Windows.Forms.OpenFileDialog()
        Me.N = New AxTINYLib.AxTiny()
        CType(Me.pbxLoGo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxLoGo
        '
        Me.pbxLoGo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxLoGo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxLoGo.Image = CType(resources.GetObject("pbxLoGo.Image"), System.Drawing.Image)
        Me.pbxLoGo.Location = New System.Drawing.Point(0, 0)
        Me.pbxLoGo.Name = "pbxLoGo"
        Me.pbxLoGo.Size = New System.Drawing.Size(614, 435)
        Me.pbxLoGo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxLoGo.TabIndex = 13
        Me.pbxLoGo.TabStop = False
        '
        'ofdStart
        '
        Me.ofdStart.FileName = "OpenFileDialog1"
        Me.ofdStart.Filter = "DaltanorDataFiles|*.mdf"
        '
        'N
        '
        Me.N.Enabled = True
        Me.N.Location = New System.Drawing.Point(22, 364)
        Me.N.Name = "N"
        Me.N.OcxState = CType(resources.GetObject("N.OcxState"), System.Windows.Forms.AxHost.State)
        Me.N.Size = New System.Drawing.Size(100, 50)
        Me.N.TabIndex = 14
        Me.N.Visible = False
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 435)
        Me.ControlBox = False
        Me.Controls.Add(Me.N)
        Me.Controls.Add(Me.pbxLoGo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStart"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmStart"
        CType(Me.pbxLoGo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbxLoGo As System.Windows.Forms.PictureBox
    Friend WithEvents ofdStart As System.Windows.Forms.OpenFileDialog
    Friend WithEvents N As AxTINYLib.AxTiny
End Class
