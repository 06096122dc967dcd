<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCReporting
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnClose = New System.Windows.Forms.ToolStripButton()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtParams = New System.Windows.Forms.TextBox()
        Me.spl = New System.Windows.Forms.SplitContainer()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.pnlSub = New System.Windows.Forms.Panel()
        Me.pd = New System.Drawing.Printing.PrintDocument()
        Me.ppd = New System.Windows.Forms.PrintPreviewDialog()
        Me.tls.SuspendLayout()
        CType(Me.spl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spl.Panel1.SuspendLayout()
        Me.spl.Panel2.SuspendLayout()
        Me.spl.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrint, Me.ToolStripSeparator1, Me.btnClose})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(784, 25)
        Me.tls.TabIndex = 0
        Me.tls.Text = "ToolStrip1"
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.printer
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(49, 22)
        Me.btnPrint.Text = "چاپ"
        Me.btnPrint.ToolTipText = "پیش نمایش و چاپ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnClose
        '
        Me.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(40, 22)
        Me.btnClose.Text = "بستن"
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(0, 25)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTitle.Size = New System.Drawing.Size(784, 30)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "گزارش"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtParams
        '
        Me.txtParams.BackColor = System.Drawing.SystemColors.Info
        Me.txtParams.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtParams.Location = New System.Drawing.Point(0, 55)
        Me.txtParams.Multiline = True
        Me.txtParams.Name = "txtParams"
        Me.txtParams.ReadOnly = True
        Me.txtParams.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtParams.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtParams.Size = New System.Drawing.Size(784, 60)
        Me.txtParams.TabIndex = 2
        Me.txtParams.TabStop = False
        '
        'spl
        '
        Me.spl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spl.Location = New System.Drawing.Point(0, 115)
        Me.spl.Name = "spl"
        Me.spl.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spl.Panel1
        '
        Me.spl.Panel1.Controls.Add(Me.dgv)
        '
        'spl.Panel2
        '
        Me.spl.Panel2.Controls.Add(Me.pnlSub)
        Me.spl.Panel2Collapsed = True
        Me.spl.Size = New System.Drawing.Size(784, 346)
        Me.spl.SplitterDistance = 220
        Me.spl.TabIndex = 3
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(784, 346)
        Me.dgv.TabIndex = 0
        '
        'pnlSub
        '
        Me.pnlSub.AutoScroll = True
        Me.pnlSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSub.Location = New System.Drawing.Point(0, 0)
        Me.pnlSub.Name = "pnlSub"
        Me.pnlSub.Size = New System.Drawing.Size(150, 46)
        Me.pnlSub.TabIndex = 0
        '
        'pd
        '
        Me.pd.DocumentName = "Report"
        '
        'ppd
        '
        Me.ppd.ClientSize = New System.Drawing.Size(800, 600)
        Me.ppd.Document = Me.pd
        Me.ppd.Name = "ppd"
        Me.ppd.ShowIcon = False
        Me.ppd.UseAntiAlias = True
        '
        'frmCReporting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.spl)
        Me.Controls.Add(Me.txtParams)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.tls)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "frmCReporting"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "گزارش"
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.spl.Panel1.ResumeLayout(False)
        Me.spl.Panel2.ResumeLayout(False)
        CType(Me.spl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spl.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tls As ToolStrip
    Friend WithEvents btnPrint As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnClose As ToolStripButton
    Friend WithEvents lblTitle As Label
    Friend WithEvents txtParams As TextBox
    Friend WithEvents spl As SplitContainer
    Friend WithEvents dgv As DataGridView
    Friend WithEvents pnlSub As Panel
    Friend WithEvents pd As System.Drawing.Printing.PrintDocument
    Friend WithEvents ppd As PrintPreviewDialog
End Class
