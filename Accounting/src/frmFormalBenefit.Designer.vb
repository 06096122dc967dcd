<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormalBenefit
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tls.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(864, 25)
        Me.tls.TabIndex = 0
        Me.tls.Text = "ToolStrip1"
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "بازخواني"
        '
        'btnFilter
        '
        Me.btnFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFilter.Image = My.Resources.Resources.funnel
        Me.btnFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(23, 22)
        Me.btnFilter.Text = "فيلتر"
        Me.btnFilter.ToolTipText = "فيلتر"
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Image = My.Resources.Resources.printer
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(23, 22)
        Me.btnPrint.Text = "چاپ"
        '
        'btnSearch
        '
        Me.btnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSearch.Image = My.Resources.Resources.search
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(23, 22)
        Me.btnSearch.Text = "جستجو"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 409)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(864, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.btnClose.FlatAppearance.BorderSize = 5
        Me.btnClose.Location = New System.Drawing.Point(7, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Comment, Me.Bed, Me.Bes, Me.Amount})
        Me.dgv.GridColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(864, 382)
        Me.dgv.TabIndex = 2
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Comment
        '
        Me.Comment.HeaderText = "شرح"
        Me.Comment.Name = "Comment"
        Me.Comment.ReadOnly = True
        Me.Comment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Bed
        '
        DataGridViewCellStyle4.Format = "###,0.####"
        Me.Bed.DefaultCellStyle = DataGridViewCellStyle4
        Me.Bed.HeaderText = "بدهکار"
        Me.Bed.Name = "Bed"
        Me.Bed.ReadOnly = True
        Me.Bed.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Bes
        '
        DataGridViewCellStyle2.Format = "###,0.####"
        Me.Bes.DefaultCellStyle = DataGridViewCellStyle2
        Me.Bes.HeaderText = "بستانکار"
        Me.Bes.Name = "Bes"
        Me.Bes.ReadOnly = True
        Me.Bes.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Amount
        '
        DataGridViewCellStyle3.Format = "###,0.####"
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle3
        Me.Amount.HeaderText = "مانده"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        Me.Amount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.lblIDate)
        Me.gbxFilter.Controls.Add(Me.mskTDate)
        Me.gbxFilter.Controls.Add(Me.mskFDate)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.Label8)
        Me.gbxFilter.Controls.Add(Me.btnCancel)
        Me.gbxFilter.Controls.Add(Me.btnOK)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(299, 79)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(297, 132)
        Me.gbxFilter.TabIndex = 1
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "فيلتر"
        '
        'lblIDate
        '
        Me.lblIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIDate.AutoSize = True
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.ForeColor = System.Drawing.Color.Black
        Me.lblIDate.Location = New System.Drawing.Point(264, 45)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Size = New System.Drawing.Size(28, 13)
        Me.lblIDate.TabIndex = 38
        Me.lblIDate.Text = "تاريخ"
        '
        'mskTDate
        '
        Me.mskTDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskTDate.BackColor = System.Drawing.Color.White
        Me.mskTDate.BorderColor = System.Drawing.Color.Teal
        Me.mskTDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskTDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskTDate.Day = 26
        Me.mskTDate.EmptyPersianDate = ""
        Me.mskTDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskTDate.Location = New System.Drawing.Point(23, 54)
        Me.mskTDate.Month = 2
        Me.mskTDate.Name = "mskTDate"
        Me.mskTDate.PersianDate = "1399/02/26"
        Me.mskTDate.SelectedDate = "1399/02/26"
        Me.mskTDate.ShowLongDateString = True
        Me.mskTDate.Size = New System.Drawing.Size(217, 21)
        Me.mskTDate.TabIndex = 2
        Me.mskTDate.Year = 1399
        '
        'mskFDate
        '
        Me.mskFDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskFDate.BackColor = System.Drawing.Color.White
        Me.mskFDate.BorderColor = System.Drawing.Color.Teal
        Me.mskFDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskFDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskFDate.Day = 26
        Me.mskFDate.EmptyPersianDate = ""
        Me.mskFDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskFDate.Location = New System.Drawing.Point(23, 30)
        Me.mskFDate.Month = 2
        Me.mskFDate.Name = "mskFDate"
        Me.mskFDate.PersianDate = "1399/02/26"
        Me.mskFDate.SelectedDate = "1399/02/26"
        Me.mskFDate.ShowLongDateString = True
        Me.mskFDate.Size = New System.Drawing.Size(217, 21)
        Me.mskFDate.TabIndex = 1
        Me.mskFDate.Year = 1399
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(244, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "تا"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(244, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "از"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(67, 100)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(148, 100)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmFormalBenefit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(864, 443)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmFormalBenefit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "صورت سود و زیان"
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tls As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents gbxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents RadifNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblIDate As Label
    Friend WithEvents mskTDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
End Class
