<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEqulize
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEqulize))
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amaliat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.pnlBottom.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxFilter.SuspendLayout()
        Me.tls.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnDelete)
        Me.pnlBottom.Controls.Add(Me.btnUpdate)
        Me.pnlBottom.Controls.Add(Me.btnInsert)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 297)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(774, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(7, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.ForeColor = System.Drawing.Color.Red
        Me.btnDelete.Location = New System.Drawing.Point(525, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "Delete حذف"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(606, 4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "F2  اصلاح"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsert.Location = New System.Drawing.Point(687, 4)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(75, 23)
        Me.btnInsert.TabIndex = 0
        Me.btnInsert.Text = "Insert جدید"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Amaliat, Me.SanadID, Me.IDate, Me.PID, Me.PName, Me.Amount, Me.Description, Me.ID, Me.DID})
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(774, 270)
        Me.dgv.TabIndex = 2
		'
		'RadifNo
		'
		Me.RadifNo.HeaderText = "ردیف"
		Me.RadifNo.Name = "RadifNo"
		Me.RadifNo.ReadOnly = True
		Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
		'
		'Amaliat
		'
		Me.Amaliat.HeaderText = "عملیات"
		Me.Amaliat.Name = "Amaliat"
		Me.Amaliat.ReadOnly = True
		'
		'SanadID
		'
		Me.SanadID.HeaderText = "سند"
		Me.SanadID.Name = "SanadID"
		Me.SanadID.ReadOnly = True
		'
		'IDate
		'
		Me.IDate.HeaderText = "تاریخ"
		Me.IDate.Name = "IDate"
		Me.IDate.ReadOnly = True
		'
		'PID
		'
		Me.PID.HeaderText = "PID"
		Me.PID.Name = "PID"
		Me.PID.ReadOnly = True
		Me.PID.Visible = False
		'
		'PName
		'
		Me.PName.HeaderText = "نام شخص"
		Me.PName.Name = "PName"
		Me.PName.ReadOnly = True
		'
		'Amount
		'
		DataGridViewCellStyle3.Format = "###,0.##"
		Me.Amount.DefaultCellStyle = DataGridViewCellStyle3
		Me.Amount.HeaderText = "مبلغ"
		Me.Amount.Name = "Amount"
		Me.Amount.ReadOnly = True
		'
		'Description
		'
		Me.Description.HeaderText = "توضیحات"
		Me.Description.Name = "Description"
		Me.Description.ReadOnly = True
		'
		'ID
		'
		Me.ID.HeaderText = "سریال"
		Me.ID.Name = "ID"
		Me.ID.ReadOnly = True
		'
		'DID
		'
		Me.DID.HeaderText = "DID"
		Me.DID.Name = "DID"
		Me.DID.ReadOnly = True
		Me.DID.Visible = False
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
		Me.gbxFilter.Controls.Add(Me.lblPName)
		Me.gbxFilter.Controls.Add(Me.cboPName)
		Me.gbxFilter.Controls.Add(Me.btnCancel)
		Me.gbxFilter.Controls.Add(Me.btnOK)
		Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
		Me.gbxFilter.Location = New System.Drawing.Point(238, 80)
		Me.gbxFilter.Name = "gbxFilter"
		Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.gbxFilter.Size = New System.Drawing.Size(299, 141)
		Me.gbxFilter.TabIndex = 0
		Me.gbxFilter.TabStop = False
		Me.gbxFilter.Text = "فيلتر"
		'
		'lblIDate
		'
		Me.lblIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblIDate.AutoSize = True
		Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.lblIDate.ForeColor = System.Drawing.Color.Black
		Me.lblIDate.Location = New System.Drawing.Point(258, 35)
		Me.lblIDate.Name = "lblIDate"
		Me.lblIDate.Size = New System.Drawing.Size(28, 13)
		Me.lblIDate.TabIndex = 33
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
		Me.mskTDate.Location = New System.Drawing.Point(17, 44)
		Me.mskTDate.Month = 2
		Me.mskTDate.Name = "mskTDate"
		Me.mskTDate.PersianDate = "1399/02/26"
		Me.mskTDate.SelectedDate = "1399/02/26"
		Me.mskTDate.ShowLongDateString = True
		Me.mskTDate.Size = New System.Drawing.Size(217, 21)
		Me.mskTDate.TabIndex = 4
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
		Me.mskFDate.Location = New System.Drawing.Point(17, 20)
		Me.mskFDate.Month = 2
		Me.mskFDate.Name = "mskFDate"
		Me.mskFDate.PersianDate = "1399/02/26"
		Me.mskFDate.SelectedDate = "1399/02/26"
		Me.mskFDate.ShowLongDateString = True
		Me.mskFDate.Size = New System.Drawing.Size(217, 21)
		Me.mskFDate.TabIndex = 2
		Me.mskFDate.Year = 1399
		'
		'Label2
		'
		Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(238, 49)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(13, 13)
		Me.Label2.TabIndex = 32
		Me.Label2.Text = "تا"
		'
		'Label8
		'
		Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label8.AutoSize = True
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Black
		Me.Label8.Location = New System.Drawing.Point(238, 23)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(14, 13)
		Me.Label8.TabIndex = 31
		Me.Label8.Text = "از"
		'
		'lblPName
		'
		Me.lblPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblPName.AutoSize = True
		Me.lblPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.lblPName.ForeColor = System.Drawing.Color.Black
		Me.lblPName.Location = New System.Drawing.Point(238, 80)
		Me.lblPName.Name = "lblPName"
		Me.lblPName.Size = New System.Drawing.Size(38, 13)
		Me.lblPName.TabIndex = 0
		Me.lblPName.Text = "شخص"
		'
		'cboPName
		'
		Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.cboPName.FormattingEnabled = True
		Me.cboPName.Location = New System.Drawing.Point(17, 77)
		Me.cboPName.Name = "cboPName"
		Me.cboPName.Size = New System.Drawing.Size(215, 21)
		Me.cboPName.TabIndex = 6
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCancel.Location = New System.Drawing.Point(77, 109)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(66, 23)
		Me.btnCancel.TabIndex = 8
		Me.btnCancel.Text = "انصراف"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'btnOK
		'
		Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnOK.Location = New System.Drawing.Point(149, 109)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(66, 23)
		Me.btnOK.TabIndex = 7
		Me.btnOK.Text = "تایید"
		Me.btnOK.UseVisualStyleBackColor = True
		'
		'tls
		'
		Me.tls.AllowMerge = False
		Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch})
		Me.tls.Location = New System.Drawing.Point(0, 0)
		Me.tls.Name = "tls"
		Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.tls.Size = New System.Drawing.Size(774, 25)
		Me.tls.TabIndex = 1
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
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
		'
		'btnPrint
		'
		Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btnPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAllRows, Me.mnuSelectedRows})
		Me.btnPrint.Image = My.Resources.Resources.printer
		Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnPrint.Name = "btnPrint"
		Me.btnPrint.Size = New System.Drawing.Size(29, 22)
		Me.btnPrint.Text = "چاپ"
		'
		'mnuAllRows
		'
		Me.mnuAllRows.Name = "mnuAllRows"
		Me.mnuAllRows.Size = New System.Drawing.Size(172, 22)
		Me.mnuAllRows.Text = "تمام ردیف ها"
		'
		'mnuSelectedRows
		'
		Me.mnuSelectedRows.Name = "mnuSelectedRows"
		Me.mnuSelectedRows.Size = New System.Drawing.Size(172, 22)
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
		Me.btnSearch.Image = My.Resources.Resources.search
		Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnSearch.Name = "btnSearch"
		Me.btnSearch.Size = New System.Drawing.Size(23, 22)
		Me.btnSearch.Text = "جستجو"
		'
		'frmEqulize
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(774, 331)
		Me.Controls.Add(Me.gbxFilter)
		Me.Controls.Add(Me.tls)
		Me.Controls.Add(Me.pnlBottom)
		Me.Controls.Add(Me.dgv)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.ForeColor = System.Drawing.Color.Black
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.Name = "frmEqulize"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "دریافت و پرداخت ها"
		Me.pnlBottom.ResumeLayout(False)
		CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
		Me.gbxFilter.ResumeLayout(False)
		Me.gbxFilter.PerformLayout()
		Me.tls.ResumeLayout(False)
		Me.tls.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents pnlBottom As Panel
	Friend WithEvents btnClose As Button
	Friend WithEvents btnDelete As Button
	Friend WithEvents btnUpdate As Button
	Friend WithEvents btnInsert As Button
	Friend WithEvents dgv As DataGridView
	Friend WithEvents gbxFilter As GroupBox
	Friend WithEvents cboPName As ComboBox
	Friend WithEvents btnCancel As Button
	Friend WithEvents btnOK As Button
	Friend WithEvents tls As ToolStrip
	Friend WithEvents btnRefresh As ToolStripButton
	Friend WithEvents btnFilter As ToolStripButton
	Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
	Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
	Friend WithEvents btnSearch As ToolStripButton
	Friend WithEvents btnPrint As ToolStripDropDownButton
	Friend WithEvents mnuAllRows As ToolStripMenuItem
	Friend WithEvents mnuSelectedRows As ToolStripMenuItem
	Friend WithEvents lblPName As Label
	Friend WithEvents RadifNo As DataGridViewTextBoxColumn
	Friend WithEvents Amaliat As DataGridViewTextBoxColumn
	Friend WithEvents SanadID As DataGridViewTextBoxColumn
	Friend WithEvents IDate As DataGridViewTextBoxColumn
	Friend WithEvents PID As DataGridViewTextBoxColumn
	Friend WithEvents PName As DataGridViewTextBoxColumn
	Friend WithEvents Amount As DataGridViewTextBoxColumn
	Friend WithEvents Description As DataGridViewTextBoxColumn
	Friend WithEvents ID As DataGridViewTextBoxColumn
	Friend WithEvents DID As DataGridViewTextBoxColumn
	Friend WithEvents lblIDate As Label
	Friend WithEvents mskTDate As ZalleNix.Utility.Controls.DatePicker
	Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
	Friend WithEvents Label2 As Label
	Friend WithEvents Label8 As Label
End Class
