<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssurance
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssurance))
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.cboPName = New System.Windows.Forms.ComboBox()
    Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem()
    Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
    Me.chkPName = New System.Windows.Forms.CheckBox()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.btnFilter = New System.Windows.Forms.ToolStripButton()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.btnOK = New System.Windows.Forms.Button()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.btnUpdate = New System.Windows.Forms.Button()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.gbxFilter = New System.Windows.Forms.GroupBox()
    Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
    Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
    Me.cboDate = New System.Windows.Forms.ComboBox()
    Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
    Me.btnSearch = New System.Windows.Forms.ToolStripButton()
    Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
    Me.btnInsert = New System.Windows.Forms.Button()
    Me.btnDelete = New System.Windows.Forms.Button()
    Me.btnClose = New System.Windows.Forms.Button()
    Me.lblSumSupply = New System.Windows.Forms.Label()
    Me.txtSum = New System.Windows.Forms.TextBox()
    Me.tls = New System.Windows.Forms.ToolStrip()
    Me.pnlBottom = New System.Windows.Forms.Panel()
    Me.dgv = New System.Windows.Forms.DataGridView()
    Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Amaliat = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.IDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.AType = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.BName = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.AccountNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.AccountOwner = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.RDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Babat = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.State = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.OIDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.OPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.OPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.gbxFilter.SuspendLayout()
    Me.tls.SuspendLayout()
    Me.pnlBottom.SuspendLayout()
    CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cboPName
    '
    Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cboPName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboPName.Enabled = False
    Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.cboPName.FormattingEnabled = True
    Me.cboPName.Location = New System.Drawing.Point(18, 70)
    Me.cboPName.Name = "cboPName"
    Me.cboPName.Size = New System.Drawing.Size(218, 21)
    Me.cboPName.TabIndex = 4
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
    'btnPrint
    '
    Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAllRows, Me.mnuSelectedRows})
    Me.btnPrint.Image = Global.Accounting.My.Resources.Resources.printer
    Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnPrint.Name = "btnPrint"
    Me.btnPrint.Size = New System.Drawing.Size(29, 22)
    Me.btnPrint.Text = "چاپ"
    '
    'chkPName
    '
    Me.chkPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.chkPName.AutoSize = True
    Me.chkPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.chkPName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.chkPName.Location = New System.Drawing.Point(258, 72)
    Me.chkPName.Name = "chkPName"
    Me.chkPName.Size = New System.Drawing.Size(61, 17)
    Me.chkPName.TabIndex = 3
    Me.chkPName.Text = "شخص:"
    Me.chkPName.UseVisualStyleBackColor = True
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
    '
    'btnFilter
    '
    Me.btnFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnFilter.Image = Global.Accounting.My.Resources.Resources.funnel
    Me.btnFilter.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnFilter.Name = "btnFilter"
    Me.btnFilter.Size = New System.Drawing.Size(23, 22)
    Me.btnFilter.Text = "فيلتر"
    Me.btnFilter.ToolTipText = "فيلتر"
    '
    'btnCancel
    '
    Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnCancel.Location = New System.Drawing.Point(48, 101)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 6
    Me.btnCancel.Text = "انصراف"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'btnOK
    '
    Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnOK.Location = New System.Drawing.Point(129, 101)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 5
    Me.btnOK.Text = "تایید"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'Label2
    '
    Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Black
    Me.Label2.Location = New System.Drawing.Point(242, 43)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(13, 13)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "تا"
    '
    'btnUpdate
    '
    Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnUpdate.Location = New System.Drawing.Point(702, 4)
    Me.btnUpdate.Name = "btnUpdate"
    Me.btnUpdate.Size = New System.Drawing.Size(82, 23)
    Me.btnUpdate.TabIndex = 1
    Me.btnUpdate.Text = "اصلاح"
    Me.btnUpdate.UseVisualStyleBackColor = True
    '
    'Label1
    '
    Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.Black
    Me.Label1.Location = New System.Drawing.Point(241, 16)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(14, 13)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "از"
    '
    'gbxFilter
    '
    Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
    Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
    Me.gbxFilter.Controls.Add(Me.mskTDate)
    Me.gbxFilter.Controls.Add(Me.mskFDate)
    Me.gbxFilter.Controls.Add(Me.cboDate)
    Me.gbxFilter.Controls.Add(Me.cboPName)
    Me.gbxFilter.Controls.Add(Me.chkPName)
    Me.gbxFilter.Controls.Add(Me.btnCancel)
    Me.gbxFilter.Controls.Add(Me.btnOK)
    Me.gbxFilter.Controls.Add(Me.Label2)
    Me.gbxFilter.Controls.Add(Me.Label1)
    Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
    Me.gbxFilter.Location = New System.Drawing.Point(302, 66)
    Me.gbxFilter.Name = "gbxFilter"
    Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.gbxFilter.Size = New System.Drawing.Size(353, 131)
    Me.gbxFilter.TabIndex = 0
    Me.gbxFilter.TabStop = False
    Me.gbxFilter.Text = "فيلتر"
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
    Me.mskTDate.Location = New System.Drawing.Point(19, 39)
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
    Me.mskFDate.Location = New System.Drawing.Point(18, 13)
    Me.mskFDate.Month = 2
    Me.mskFDate.Name = "mskFDate"
    Me.mskFDate.PersianDate = "1399/02/26"
    Me.mskFDate.SelectedDate = "1399/02/26"
    Me.mskFDate.ShowLongDateString = True
    Me.mskFDate.Size = New System.Drawing.Size(217, 21)
    Me.mskFDate.TabIndex = 1
    Me.mskFDate.Year = 1399
    '
    'cboDate
    '
    Me.cboDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cboDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.cboDate.FormattingEnabled = True
    Me.cboDate.Location = New System.Drawing.Point(258, 24)
    Me.cboDate.Name = "cboDate"
    Me.cboDate.Size = New System.Drawing.Size(86, 21)
    Me.cboDate.TabIndex = 0
    '
    'ToolStripSeparator2
    '
    Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
    Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
    '
    'btnSearch
    '
    Me.btnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnSearch.Image = Global.Accounting.My.Resources.Resources.search
    Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnSearch.Name = "btnSearch"
    Me.btnSearch.Size = New System.Drawing.Size(23, 22)
    Me.btnSearch.Text = "جستجو"
    '
    'btnRefresh
    '
    Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnRefresh.Image = Global.Accounting.My.Resources.Resources.refresh
    Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnRefresh.Name = "btnRefresh"
    Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
    Me.btnRefresh.Text = "بازخواني"
    '
    'btnInsert
    '
    Me.btnInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnInsert.Location = New System.Drawing.Point(790, 4)
    Me.btnInsert.Name = "btnInsert"
    Me.btnInsert.Size = New System.Drawing.Size(82, 23)
    Me.btnInsert.TabIndex = 0
    Me.btnInsert.Text = "جدید"
    Me.btnInsert.UseVisualStyleBackColor = True
    '
    'btnDelete
    '
    Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnDelete.ForeColor = System.Drawing.Color.Red
    Me.btnDelete.Location = New System.Drawing.Point(614, 4)
    Me.btnDelete.Name = "btnDelete"
    Me.btnDelete.Size = New System.Drawing.Size(82, 23)
    Me.btnDelete.TabIndex = 2
    Me.btnDelete.Text = "حذف"
    Me.btnDelete.UseVisualStyleBackColor = True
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
    'lblSumSupply
    '
    Me.lblSumSupply.AutoSize = True
    Me.lblSumSupply.BackColor = System.Drawing.Color.Transparent
    Me.lblSumSupply.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.lblSumSupply.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblSumSupply.Location = New System.Drawing.Point(245, 9)
    Me.lblSumSupply.Name = "lblSumSupply"
    Me.lblSumSupply.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.lblSumSupply.Size = New System.Drawing.Size(47, 13)
    Me.lblSumSupply.TabIndex = 11
    Me.lblSumSupply.Text = "مبلغ کل:"
    Me.lblSumSupply.Visible = False
    '
    'txtSum
    '
    Me.txtSum.BackColor = System.Drawing.SystemColors.Info
    Me.txtSum.ForeColor = System.Drawing.Color.Blue
    Me.txtSum.Location = New System.Drawing.Point(88, 6)
    Me.txtSum.Name = "txtSum"
    Me.txtSum.ReadOnly = True
    Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.txtSum.Size = New System.Drawing.Size(151, 21)
    Me.txtSum.TabIndex = 12
    Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.txtSum.Visible = False
    '
    'tls
    '
    Me.tls.AllowMerge = False
    Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch})
    Me.tls.Location = New System.Drawing.Point(0, 0)
    Me.tls.Name = "tls"
    Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.tls.Size = New System.Drawing.Size(884, 25)
    Me.tls.TabIndex = 1
    Me.tls.Text = "ToolStrip1"
    '
    'pnlBottom
    '
    Me.pnlBottom.Controls.Add(Me.btnUpdate)
    Me.pnlBottom.Controls.Add(Me.btnInsert)
    Me.pnlBottom.Controls.Add(Me.btnDelete)
    Me.pnlBottom.Controls.Add(Me.btnClose)
    Me.pnlBottom.Controls.Add(Me.lblSumSupply)
    Me.pnlBottom.Controls.Add(Me.txtSum)
    Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.pnlBottom.Location = New System.Drawing.Point(0, 402)
    Me.pnlBottom.Name = "pnlBottom"
    Me.pnlBottom.Size = New System.Drawing.Size(884, 34)
    Me.pnlBottom.TabIndex = 3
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
    Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
    Me.dgv.ColumnHeadersHeight = 30
    Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Amaliat, Me.IDate, Me.PID, Me.PName, Me.AType, Me.SerialNo, Me.Amount, Me.BName, Me.AccountNo, Me.AccountOwner, Me.RDate, Me.Babat, Me.Description, Me.State, Me.OIDate, Me.OPID, Me.OPName, Me.ID})
    Me.dgv.GridColor = System.Drawing.SystemColors.GradientInactiveCaption
    Me.dgv.Location = New System.Drawing.Point(0, 25)
    Me.dgv.Name = "dgv"
    Me.dgv.ReadOnly = True
    Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.dgv.RowHeadersVisible = False
    DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
    Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle2
    Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgv.Size = New System.Drawing.Size(884, 375)
    Me.dgv.TabIndex = 2
    '
    'RadifNo
    '
    Me.RadifNo.HeaderText = "ردیف"
    Me.RadifNo.Name = "RadifNo"
    Me.RadifNo.ReadOnly = True
    Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
    Me.RadifNo.Width = 50
    '
    'Amaliat
    '
    Me.Amaliat.HeaderText = "عملیات"
    Me.Amaliat.Name = "Amaliat"
    Me.Amaliat.ReadOnly = True
    '
    'IDate
    '
    Me.IDate.HeaderText = "تاریخ"
    Me.IDate.Name = "IDate"
    Me.IDate.ReadOnly = True
    Me.IDate.Width = 70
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
    Me.PName.HeaderText = "شخص"
    Me.PName.Name = "PName"
    Me.PName.ReadOnly = True
    '
    'AType
    '
    Me.AType.HeaderText = "نوع ضمانت"
    Me.AType.Name = "AType"
    Me.AType.ReadOnly = True
    '
    'SerialNo
    '
    Me.SerialNo.HeaderText = "شماره سریال"
    Me.SerialNo.Name = "SerialNo"
    Me.SerialNo.ReadOnly = True
    '
    'Amount
    '
    Me.Amount.HeaderText = "مبلغ"
    Me.Amount.Name = "Amount"
    Me.Amount.ReadOnly = True
    '
    'BName
    '
    Me.BName.HeaderText = "بانک"
    Me.BName.Name = "BName"
    Me.BName.ReadOnly = True
    '
    'AccountNo
    '
    Me.AccountNo.HeaderText = "شماره حساب"
    Me.AccountNo.Name = "AccountNo"
    Me.AccountNo.ReadOnly = True
    '
    'AccountOwner
    '
    Me.AccountOwner.HeaderText = "صاحب حساب"
    Me.AccountOwner.Name = "AccountOwner"
    Me.AccountOwner.ReadOnly = True
    '
    'RDate
    '
    Me.RDate.HeaderText = "سررسید"
    Me.RDate.Name = "RDate"
    Me.RDate.ReadOnly = True
    '
    'Babat
    '
    Me.Babat.HeaderText = "بابت"
    Me.Babat.Name = "Babat"
    Me.Babat.ReadOnly = True
    '
    'Description
    '
    Me.Description.HeaderText = "توضیحات"
    Me.Description.Name = "Description"
    Me.Description.ReadOnly = True
    Me.Description.Width = 70
    '
    'State
    '
    Me.State.HeaderText = "وضعیت"
    Me.State.Name = "State"
    Me.State.ReadOnly = True
    '
    'OIDate
    '
    Me.OIDate.HeaderText = "تاریخ مرجوع"
    Me.OIDate.Name = "OIDate"
    Me.OIDate.ReadOnly = True
    '
    'OPID
    '
    Me.OPID.HeaderText = "OPID"
    Me.OPID.Name = "OPID"
    Me.OPID.ReadOnly = True
    Me.OPID.Visible = False
    '
    'OPName
    '
    Me.OPName.HeaderText = "مرجوع شده به"
    Me.OPName.Name = "OPName"
    Me.OPName.ReadOnly = True
    '
    'ID
    '
    Me.ID.HeaderText = "سریال"
    Me.ID.Name = "ID"
    Me.ID.ReadOnly = True
    Me.ID.Width = 50
    '
    'frmAssurance
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnClose
    Me.ClientSize = New System.Drawing.Size(884, 436)
    Me.Controls.Add(Me.gbxFilter)
    Me.Controls.Add(Me.tls)
    Me.Controls.Add(Me.pnlBottom)
    Me.Controls.Add(Me.dgv)
    Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
    Me.ForeColor = System.Drawing.Color.Black
    Me.MaximizeBox = False
    Me.Name = "frmAssurance"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "چکها/اسناد ضمانتی"
    Me.gbxFilter.ResumeLayout(False)
    Me.gbxFilter.PerformLayout()
    Me.tls.ResumeLayout(False)
    Me.tls.PerformLayout()
    Me.pnlBottom.ResumeLayout(False)
    Me.pnlBottom.PerformLayout()
    CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents cboPName As ComboBox
  Friend WithEvents mnuAllRows As ToolStripMenuItem
  Friend WithEvents mnuSelectedRows As ToolStripMenuItem
  Friend WithEvents btnPrint As ToolStripDropDownButton
  Friend WithEvents chkPName As CheckBox
  Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
  Friend WithEvents btnFilter As ToolStripButton
  Friend WithEvents btnCancel As Button
  Friend WithEvents btnOK As Button
  Friend WithEvents Label2 As Label
  Friend WithEvents btnUpdate As Button
  Friend WithEvents Label1 As Label
  Friend WithEvents gbxFilter As GroupBox
  Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
  Friend WithEvents btnSearch As ToolStripButton
  Friend WithEvents btnRefresh As ToolStripButton
  Friend WithEvents btnInsert As Button
  Friend WithEvents btnDelete As Button
  Friend WithEvents btnClose As Button
  Friend WithEvents lblSumSupply As Label
  Friend WithEvents txtSum As TextBox
  Friend WithEvents tls As ToolStrip
  Friend WithEvents pnlBottom As Panel
  Friend WithEvents dgv As DataGridView
  Friend WithEvents RadifNo As DataGridViewTextBoxColumn
  Friend WithEvents Amaliat As DataGridViewTextBoxColumn
  Friend WithEvents IDate As DataGridViewTextBoxColumn
  Friend WithEvents PID As DataGridViewTextBoxColumn
  Friend WithEvents PName As DataGridViewTextBoxColumn
  Friend WithEvents AType As DataGridViewTextBoxColumn
  Friend WithEvents SerialNo As DataGridViewTextBoxColumn
  Friend WithEvents Amount As DataGridViewTextBoxColumn
  Friend WithEvents BName As DataGridViewTextBoxColumn
  Friend WithEvents AccountNo As DataGridViewTextBoxColumn
  Friend WithEvents AccountOwner As DataGridViewTextBoxColumn
  Friend WithEvents RDate As DataGridViewTextBoxColumn
  Friend WithEvents Babat As DataGridViewTextBoxColumn
  Friend WithEvents Description As DataGridViewTextBoxColumn
  Friend WithEvents State As DataGridViewTextBoxColumn
  Friend WithEvents OIDate As DataGridViewTextBoxColumn
  Friend WithEvents OPID As DataGridViewTextBoxColumn
  Friend WithEvents OPName As DataGridViewTextBoxColumn
  Friend WithEvents ID As DataGridViewTextBoxColumn
  Friend WithEvents cboDate As ComboBox
  Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
  Friend WithEvents mskTDate As ZalleNix.Utility.Controls.DatePicker
End Class
