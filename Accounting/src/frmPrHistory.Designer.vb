<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrHistory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrHistory))
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSumTedad = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.txtSum = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.gbxFilter = New System.Windows.Forms.GroupBox
        Me.pnlSBottom = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.cboGName = New System.Windows.Forms.ComboBox
        Me.mskFDate = New System.Windows.Forms.MaskedTextBox
        Me.lblIDate = New System.Windows.Forms.Label
        Me.chkGName = New System.Windows.Forms.CheckBox
        Me.tls = New System.Windows.Forms.ToolStrip
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnFilter = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSearch = New System.Windows.Forms.ToolStripButton
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tedad = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        Me.pnlSBottom.SuspendLayout()
        Me.tls.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Code, Me.GName, Me.Prop1, Me.Prop2, Me.Prop3, Me.Prop4, Me.Prop5, Me.Prop6, Me.Tedad})
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(669, 302)
        Me.dgv.TabIndex = 2
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.lblSumTedad)
        Me.pnlBottom.Controls.Add(Me.txtTotal)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 329)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(669, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(227, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "ارزش ريالي:"
        Me.Label3.Visible = False
        '
        'lblSumTedad
        '
        Me.lblSumTedad.AutoSize = True
        Me.lblSumTedad.BackColor = System.Drawing.Color.Transparent
        Me.lblSumTedad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSumTedad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSumTedad.Location = New System.Drawing.Point(447, 9)
        Me.lblSumTedad.Name = "lblSumTedad"
        Me.lblSumTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSumTedad.Size = New System.Drawing.Size(84, 13)
        Me.lblSumTedad.TabIndex = 0
        Me.lblSumTedad.Text = "مجموع موجودی:"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotal.ForeColor = System.Drawing.Color.Blue
        Me.txtTotal.Location = New System.Drawing.Point(107, 6)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(114, 21)
        Me.txtTotal.TabIndex = 3
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTotal.Visible = False
        '
        'txtSum
        '
        Me.txtSum.BackColor = System.Drawing.SystemColors.Info
        Me.txtSum.ForeColor = System.Drawing.Color.Blue
        Me.txtSum.Location = New System.Drawing.Point(295, 6)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = True
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSum.Size = New System.Drawing.Size(146, 21)
        Me.txtSum.TabIndex = 1
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(7, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.pnlSBottom)
        Me.gbxFilter.Controls.Add(Me.cboGName)
        Me.gbxFilter.Controls.Add(Me.mskFDate)
        Me.gbxFilter.Controls.Add(Me.lblIDate)
        Me.gbxFilter.Controls.Add(Me.chkGName)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Info
        Me.gbxFilter.Location = New System.Drawing.Point(114, 70)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(440, 95)
        Me.gbxFilter.TabIndex = 0
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "فيلتر"
        '
        'pnlSBottom
        '
        Me.pnlSBottom.Controls.Add(Me.btnCancel)
        Me.pnlSBottom.Controls.Add(Me.btnOK)
        Me.pnlSBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSBottom.Location = New System.Drawing.Point(3, 60)
        Me.pnlSBottom.Name = "pnlSBottom"
        Me.pnlSBottom.Size = New System.Drawing.Size(434, 32)
        Me.pnlSBottom.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(3, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(84, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cboGName
        '
        Me.cboGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGName.Enabled = False
        Me.cboGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGName.FormattingEnabled = True
        Me.cboGName.Location = New System.Drawing.Point(6, 26)
        Me.cboGName.Name = "cboGName"
        Me.cboGName.Size = New System.Drawing.Size(253, 21)
        Me.cboGName.TabIndex = 3
        '
        'mskFDate
        '
        Me.mskFDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskFDate.ForeColor = System.Drawing.Color.Black
        Me.mskFDate.Location = New System.Drawing.Point(320, 26)
        Me.mskFDate.Mask = "00/00/00"
        Me.mskFDate.Name = "mskFDate"
        Me.mskFDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mskFDate.Size = New System.Drawing.Size(63, 21)
        Me.mskFDate.TabIndex = 1
        Me.mskFDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIDate
        '
        Me.lblIDate.AutoSize = True
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.ForeColor = System.Drawing.Color.Black
        Me.lblIDate.Location = New System.Drawing.Point(389, 29)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Size = New System.Drawing.Size(32, 13)
        Me.lblIDate.TabIndex = 0
        Me.lblIDate.Text = "تاريخ:"
        '
        'chkGName
        '
        Me.chkGName.AutoSize = True
        Me.chkGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkGName.ForeColor = System.Drawing.Color.Black
        Me.chkGName.Location = New System.Drawing.Point(265, 28)
        Me.chkGName.Name = "chkGName"
        Me.chkGName.Size = New System.Drawing.Size(45, 17)
        Me.chkGName.TabIndex = 2
        Me.chkGName.Text = "كالا:"
        Me.chkGName.UseVisualStyleBackColor = True
        '
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(669, 25)
        Me.tls.TabIndex = 1
        Me.tls.Text = "ToolStrip1"
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "بازخواني"
        '
        'btnFilter
        '
        Me.btnFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFilter.Image = CType(resources.GetObject("btnFilter.Image"), System.Drawing.Image)
        Me.btnFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(23, 22)
        Me.btnFilter.Text = "فيلتر"
        Me.btnFilter.ToolTipText = "فيلتر"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAllRows, Me.mnuSelectedRows})
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(29, 22)
        Me.btnPrint.Text = "چاپ"
        '
        'mnuAllRows
        '
        Me.mnuAllRows.Name = "mnuAllRows"
        Me.mnuAllRows.Size = New System.Drawing.Size(168, 22)
        Me.mnuAllRows.Text = "تمام ردیف ها"
        '
        'mnuSelectedRows
        '
        Me.mnuSelectedRows.Name = "mnuSelectedRows"
        Me.mnuSelectedRows.Size = New System.Drawing.Size(168, 22)
        Me.mnuSelectedRows.Text = "ردیفهای انتخاب شده"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnSearch
        '
        Me.btnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(23, 22)
        Me.btnSearch.Text = "جستجو"
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.RadifNo.Width = 50
        '
        'Code
        '
        Me.Code.HeaderText = "كدكالا"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = True
        Me.Code.Width = 50
        '
        'GName
        '
        Me.GName.HeaderText = "نام كالا"
        Me.GName.Name = "GName"
        Me.GName.ReadOnly = True
        Me.GName.Width = 70
        '
        'Prop1
        '
        Me.Prop1.HeaderText = "Prop1"
        Me.Prop1.Name = "Prop1"
        Me.Prop1.ReadOnly = True
        '
        'Prop2
        '
        Me.Prop2.HeaderText = "Prop2"
        Me.Prop2.Name = "Prop2"
        Me.Prop2.ReadOnly = True
        Me.Prop2.Visible = False
        '
        'Prop3
        '
        Me.Prop3.HeaderText = "Prop3"
        Me.Prop3.Name = "Prop3"
        Me.Prop3.ReadOnly = True
        Me.Prop3.Visible = False
        '
        'Prop4
        '
        Me.Prop4.HeaderText = "Prop4"
        Me.Prop4.Name = "Prop4"
        Me.Prop4.ReadOnly = True
        Me.Prop4.Visible = False
        '
        'Prop5
        '
        Me.Prop5.HeaderText = "Prop5"
        Me.Prop5.Name = "Prop5"
        Me.Prop5.ReadOnly = True
        Me.Prop5.Visible = False
        '
        'Prop6
        '
        Me.Prop6.HeaderText = "Prop6"
        Me.Prop6.Name = "Prop6"
        Me.Prop6.ReadOnly = True
        Me.Prop6.Visible = False
        '
        'Tedad
        '
        Me.Tedad.HeaderText = "موجودی"
        Me.Tedad.Name = "Tedad"
        Me.Tedad.ReadOnly = True
        Me.Tedad.Width = 50
        '
        'frmPrHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(669, 363)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MaximizeBox = False
        Me.Name = "frmPrHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "لیست موجودی"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        Me.pnlSBottom.ResumeLayout(False)
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents lblSumTedad As System.Windows.Forms.Label
    Friend WithEvents txtSum As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gbxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents mskFDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents chkGName As System.Windows.Forms.CheckBox
    Friend WithEvents tls As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboGName As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAllRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectedRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlSBottom As System.Windows.Forms.Panel
    Friend WithEvents RadifNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tedad As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
