<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPersons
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersons))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnImport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSms = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuSmsAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSmsSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.chkBirthDate = New System.Windows.Forms.CheckBox()
        Me.mskBirthDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.chkInActive = New System.Windows.Forms.CheckBox()
        Me.chkIsDriver = New System.Windows.Forms.CheckBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPGName = New System.Windows.Forms.ComboBox()
        Me.cboDescription = New System.Windows.Forms.ComboBox()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtFMtPercent = New System.Windows.Forms.TextBox()
        Me.txtFCredit = New System.Windows.Forms.TextBox()
        Me.txtTMtPercent = New System.Windows.Forms.TextBox()
        Me.txtTCredit = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.chkZero = New System.Windows.Forms.CheckBox()
        Me.chkBes = New System.Windows.Forms.CheckBox()
        Me.chkBedBes = New System.Windows.Forms.CheckBox()
        Me.chkBed = New System.Windows.Forms.CheckBox()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPHistory = New System.Windows.Forms.Button()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnOpticalProps = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBed = New System.Windows.Forms.TextBox()
        Me.txtBes = New System.Windows.Forms.TextBox()
        Me.btnEqInset = New System.Windows.Forms.Button()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Caption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NickName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BusinessTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EconomicCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PostalCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NationalCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShabaNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ATMCardNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Credit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PGName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MtPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Active = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BirthDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsDriver = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.InvoiceD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tls.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Code, Me.Caption, Me.PName, Me.NickName, Me.Bed, Me.Bes, Me.CompanyName, Me.BusinessTitle, Me.EconomicCode, Me.PostalCode, Me.NationalCode, Me.AccountNo, Me.ShabaNo, Me.ATMCardNo, Me.HTel, Me.STel, Me.MTel, Me.Fax, Me.HAddress, Me.SAddress, Me.Credit, Me.Description, Me.PGName, Me.Fee, Me.MtPercent, Me.DiscountPercent, Me.Active, Me.BirthDate, Me.ID, Me.IsDriver, Me.InvoiceD})
        Me.dgv.GridColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgv.Location = New System.Drawing.Point(0, 27)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(1183, 383)
        Me.dgv.TabIndex = 2
        '
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch, Me.ToolStripSeparator5, Me.btnImport, Me.ToolStripSeparator4, Me.btnSms})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(1183, 25)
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
        Me.btnSearch.Image = My.Resources.Resources.search
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(23, 22)
        Me.btnSearch.Text = "جستجو"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnImport
        '
        Me.btnImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImport.Image = My.Resources.Resources.import
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(23, 22)
        Me.btnImport.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnSms
        '
        Me.btnSms.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSms.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSmsAll, Me.mnuSmsSelected})
        Me.btnSms.Enabled = False
        Me.btnSms.Image = CType(resources.GetObject("btnSms.Image"), System.Drawing.Image)
        Me.btnSms.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSms.Name = "btnSms"
        Me.btnSms.Size = New System.Drawing.Size(29, 22)
        Me.btnSms.Text = "ToolStripDropDownButton1"
        Me.btnSms.ToolTipText = "ارسال پیامک"
        '
        'mnuSmsAll
        '
        Me.mnuSmsAll.Name = "mnuSmsAll"
        Me.mnuSmsAll.Size = New System.Drawing.Size(211, 22)
        Me.mnuSmsAll.Text = "ارسال به تمام ردیف ها"
        '
        'mnuSmsSelected
        '
        Me.mnuSmsSelected.Name = "mnuSmsSelected"
        Me.mnuSmsSelected.Size = New System.Drawing.Size(211, 22)
        Me.mnuSmsSelected.Text = "ارسال به ردیفهای انتخاب شده"
        '
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.chkBirthDate)
        Me.gbxFilter.Controls.Add(Me.mskBirthDate)
        Me.gbxFilter.Controls.Add(Me.chkInActive)
        Me.gbxFilter.Controls.Add(Me.chkIsDriver)
        Me.gbxFilter.Controls.Add(Me.chkActive)
        Me.gbxFilter.Controls.Add(Me.Label11)
        Me.gbxFilter.Controls.Add(Me.Label6)
        Me.gbxFilter.Controls.Add(Me.Label8)
        Me.gbxFilter.Controls.Add(Me.Label7)
        Me.gbxFilter.Controls.Add(Me.Label10)
        Me.gbxFilter.Controls.Add(Me.Label9)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.Label5)
        Me.gbxFilter.Controls.Add(Me.Label1)
        Me.gbxFilter.Controls.Add(Me.cboPGName)
        Me.gbxFilter.Controls.Add(Me.cboDescription)
        Me.gbxFilter.Controls.Add(Me.cboPName)
        Me.gbxFilter.Controls.Add(Me.btnCancel)
        Me.gbxFilter.Controls.Add(Me.btnOK)
        Me.gbxFilter.Controls.Add(Me.txtFMtPercent)
        Me.gbxFilter.Controls.Add(Me.txtFCredit)
        Me.gbxFilter.Controls.Add(Me.txtTMtPercent)
        Me.gbxFilter.Controls.Add(Me.txtTCredit)
        Me.gbxFilter.Controls.Add(Me.txtDescription)
        Me.gbxFilter.Controls.Add(Me.Panel1)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(298, 72)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(466, 239)
        Me.gbxFilter.TabIndex = 0
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "فيلتر"
        '
        'chkBirthDate
        '
        Me.chkBirthDate.AutoSize = True
        Me.chkBirthDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBirthDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBirthDate.Location = New System.Drawing.Point(386, 210)
        Me.chkBirthDate.Name = "chkBirthDate"
        Me.chkBirthDate.Size = New System.Drawing.Size(67, 17)
        Me.chkBirthDate.TabIndex = 20
        Me.chkBirthDate.Text = "تاریخ تولد"
        Me.chkBirthDate.UseVisualStyleBackColor = True
        '
        'mskBirthDate
        '
        Me.mskBirthDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskBirthDate.BackColor = System.Drawing.Color.White
        Me.mskBirthDate.BorderColor = System.Drawing.Color.Teal
        Me.mskBirthDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskBirthDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskBirthDate.Day = 26
        Me.mskBirthDate.EmptyPersianDate = ""
        Me.mskBirthDate.Enabled = False
        Me.mskBirthDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskBirthDate.Location = New System.Drawing.Point(163, 208)
        Me.mskBirthDate.Month = 2
        Me.mskBirthDate.Name = "mskBirthDate"
        Me.mskBirthDate.PersianDate = "1399/02/26"
        Me.mskBirthDate.SelectedDate = "1399/02/26"
        Me.mskBirthDate.ShowLongDateString = True
        Me.mskBirthDate.Size = New System.Drawing.Size(217, 21)
        Me.mskBirthDate.TabIndex = 21
        Me.mskBirthDate.Year = 1399
        '
        'chkInActive
        '
        Me.chkInActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkInActive.AutoSize = True
        Me.chkInActive.Checked = True
        Me.chkInActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkInActive.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkInActive.Location = New System.Drawing.Point(125, 182)
        Me.chkInActive.Name = "chkInActive"
        Me.chkInActive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkInActive.Size = New System.Drawing.Size(66, 17)
        Me.chkInActive.TabIndex = 19
        Me.chkInActive.Text = "غیر فعال"
        Me.chkInActive.UseVisualStyleBackColor = True
        '
        'chkIsDriver
        '
        Me.chkIsDriver.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsDriver.AutoSize = True
        Me.chkIsDriver.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsDriver.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkIsDriver.Location = New System.Drawing.Point(56, 74)
        Me.chkIsDriver.Name = "chkIsDriver"
        Me.chkIsDriver.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIsDriver.Size = New System.Drawing.Size(51, 17)
        Me.chkIsDriver.TabIndex = 3
        Me.chkIsDriver.Text = "راننده"
        Me.chkIsDriver.UseVisualStyleBackColor = True
        '
        'chkActive
        '
        Me.chkActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkActive.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkActive.Location = New System.Drawing.Point(192, 182)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkActive.Size = New System.Drawing.Size(47, 17)
        Me.chkActive.TabIndex = 18
        Me.chkActive.Text = "فعال"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(429, 183)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "گروه"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(356, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "از"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(409, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "توضيحات"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(406, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "نام شخص"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(378, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "درصد بازاریابی :"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(377, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "سقف اعتباری :"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(357, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "از"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(232, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "تا"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(232, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "تا"
        '
        'cboPGName
        '
        Me.cboPGName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPGName.FormattingEnabled = True
        Me.cboPGName.Location = New System.Drawing.Point(248, 180)
        Me.cboPGName.Name = "cboPGName"
        Me.cboPGName.Size = New System.Drawing.Size(178, 21)
        Me.cboPGName.TabIndex = 17
        '
        'cboDescription
        '
        Me.cboDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboDescription.FormattingEnabled = True
        Me.cboDescription.Items.AddRange(New Object() {"مشابه", "نا مشابه"})
        Me.cboDescription.Location = New System.Drawing.Point(333, 99)
        Me.cboDescription.Name = "cboDescription"
        Me.cboDescription.Size = New System.Drawing.Size(69, 21)
        Me.cboDescription.TabIndex = 4
        '
        'cboPName
        '
        Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(128, 72)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.Size = New System.Drawing.Size(274, 21)
        Me.cboPName.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(14, 208)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(66, 23)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(86, 208)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(66, 23)
        Me.btnOK.TabIndex = 22
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtFMtPercent
        '
        Me.txtFMtPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFMtPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFMtPercent.ForeColor = System.Drawing.Color.Black
        Me.txtFMtPercent.Location = New System.Drawing.Point(257, 153)
        Me.txtFMtPercent.Name = "txtFMtPercent"
        Me.txtFMtPercent.Size = New System.Drawing.Size(94, 21)
        Me.txtFMtPercent.TabIndex = 13
        '
        'txtFCredit
        '
        Me.txtFCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFCredit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFCredit.ForeColor = System.Drawing.Color.Black
        Me.txtFCredit.Location = New System.Drawing.Point(257, 126)
        Me.txtFCredit.Name = "txtFCredit"
        Me.txtFCredit.Size = New System.Drawing.Size(94, 21)
        Me.txtFCredit.TabIndex = 8
        '
        'txtTMtPercent
        '
        Me.txtTMtPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTMtPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtTMtPercent.ForeColor = System.Drawing.Color.Black
        Me.txtTMtPercent.Location = New System.Drawing.Point(128, 153)
        Me.txtTMtPercent.Name = "txtTMtPercent"
        Me.txtTMtPercent.Size = New System.Drawing.Size(94, 21)
        Me.txtTMtPercent.TabIndex = 15
        '
        'txtTCredit
        '
        Me.txtTCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTCredit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtTCredit.ForeColor = System.Drawing.Color.Black
        Me.txtTCredit.Location = New System.Drawing.Point(128, 126)
        Me.txtTCredit.Name = "txtTCredit"
        Me.txtTCredit.Size = New System.Drawing.Size(94, 21)
        Me.txtTCredit.TabIndex = 10
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDescription.ForeColor = System.Drawing.Color.Black
        Me.txtDescription.Location = New System.Drawing.Point(128, 99)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(199, 21)
        Me.txtDescription.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.mskIDate)
        Me.Panel1.Controls.Add(Me.chkZero)
        Me.Panel1.Controls.Add(Me.chkBes)
        Me.Panel1.Controls.Add(Me.chkBedBes)
        Me.Panel1.Controls.Add(Me.chkBed)
        Me.Panel1.Location = New System.Drawing.Point(3, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(459, 46)
        Me.Panel1.TabIndex = 0
        '
        'mskIDate
        '
        Me.mskIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Teal
        Me.mskIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskIDate.Day = 26
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.Location = New System.Drawing.Point(4, 20)
        Me.mskIDate.Month = 2
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.PersianDate = "1399/02/26"
        Me.mskIDate.SelectedDate = "1399/02/26"
        Me.mskIDate.ShowLongDateString = True
        Me.mskIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskIDate.TabIndex = 3
        Me.mskIDate.Year = 1399
        '
        'chkZero
        '
        Me.chkZero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkZero.AutoSize = True
        Me.chkZero.Checked = True
        Me.chkZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkZero.Enabled = False
        Me.chkZero.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZero.Location = New System.Drawing.Point(234, 25)
        Me.chkZero.Name = "chkZero"
        Me.chkZero.Size = New System.Drawing.Size(220, 17)
        Me.chkZero.TabIndex = 4
        Me.chkZero.Text = "مشـــاهــده اشــخــاص با حـســاب صــفــر"
        Me.chkZero.UseVisualStyleBackColor = True
        '
        'chkBes
        '
        Me.chkBes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBes.AutoSize = True
        Me.chkBes.Checked = True
        Me.chkBes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBes.Enabled = False
        Me.chkBes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBes.ForeColor = System.Drawing.Color.Black
        Me.chkBes.Location = New System.Drawing.Point(208, 5)
        Me.chkBes.Name = "chkBes"
        Me.chkBes.Size = New System.Drawing.Size(74, 17)
        Me.chkBes.TabIndex = 2
        Me.chkBes.Text = "بستانکاران"
        Me.chkBes.UseVisualStyleBackColor = True
        '
        'chkBedBes
        '
        Me.chkBedBes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBedBes.AutoSize = True
        Me.chkBedBes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBedBes.ForeColor = System.Drawing.Color.Black
        Me.chkBedBes.Location = New System.Drawing.Point(374, 4)
        Me.chkBedBes.Name = "chkBedBes"
        Me.chkBedBes.Size = New System.Drawing.Size(78, 17)
        Me.chkBedBes.TabIndex = 0
        Me.chkBedBes.Text = "حسابرسی"
        Me.chkBedBes.UseVisualStyleBackColor = True
        '
        'chkBed
        '
        Me.chkBed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBed.AutoSize = True
        Me.chkBed.Checked = True
        Me.chkBed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBed.Enabled = False
        Me.chkBed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBed.ForeColor = System.Drawing.Color.Black
        Me.chkBed.Location = New System.Drawing.Point(295, 4)
        Me.chkBed.Name = "chkBed"
        Me.chkBed.Size = New System.Drawing.Size(66, 17)
        Me.chkBed.TabIndex = 1
        Me.chkBed.Text = "بدهکاران"
        Me.chkBed.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsert.Location = New System.Drawing.Point(1103, 4)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(76, 23)
        Me.btnInsert.TabIndex = 0
        Me.btnInsert.Text = "Insert جدید"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(1021, 4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(76, 23)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "F2  اصلاح"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPHistory
        '
        Me.btnPHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPHistory.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnPHistory.Location = New System.Drawing.Point(830, 4)
        Me.btnPHistory.Name = "btnPHistory"
        Me.btnPHistory.Size = New System.Drawing.Size(96, 23)
        Me.btnPHistory.TabIndex = 2
        Me.btnPHistory.Text = "لیست حساب"
        Me.btnPHistory.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnOpticalProps)
        Me.pnlBottom.Controls.Add(Me.Label4)
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.txtBed)
        Me.pnlBottom.Controls.Add(Me.txtBes)
        Me.pnlBottom.Controls.Add(Me.btnPHistory)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnEqInset)
        Me.pnlBottom.Controls.Add(Me.btnUpdate)
        Me.pnlBottom.Controls.Add(Me.btnInsert)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 410)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1183, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'btnOpticalProps
        '
        Me.btnOpticalProps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpticalProps.Location = New System.Drawing.Point(718, 4)
        Me.btnOpticalProps.Name = "btnOpticalProps"
        Me.btnOpticalProps.Size = New System.Drawing.Size(106, 23)
        Me.btnOpticalProps.TabIndex = 3
        Me.btnOpticalProps.Text = "مشخصات اپتیکال"
        Me.btnOpticalProps.UseVisualStyleBackColor = True
        Me.btnOpticalProps.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(373, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "جمع بدهکار:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(187, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "جمع بستانکار:"
        '
        'txtBed
        '
        Me.txtBed.BackColor = System.Drawing.SystemColors.Info
        Me.txtBed.ForeColor = System.Drawing.Color.Blue
        Me.txtBed.Location = New System.Drawing.Point(266, 6)
        Me.txtBed.Name = "txtBed"
        Me.txtBed.ReadOnly = True
        Me.txtBed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBed.Size = New System.Drawing.Size(107, 21)
        Me.txtBed.TabIndex = 6
        Me.txtBed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBes
        '
        Me.txtBes.BackColor = System.Drawing.SystemColors.Info
        Me.txtBes.ForeColor = System.Drawing.Color.Blue
        Me.txtBes.Location = New System.Drawing.Point(80, 6)
        Me.txtBes.Name = "txtBes"
        Me.txtBes.ReadOnly = True
        Me.txtBes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBes.Size = New System.Drawing.Size(107, 21)
        Me.txtBes.TabIndex = 8
        Me.txtBes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnEqInset
        '
        Me.btnEqInset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEqInset.Location = New System.Drawing.Point(932, 4)
        Me.btnEqInset.Name = "btnEqInset"
        Me.btnEqInset.Size = New System.Drawing.Size(83, 23)
        Me.btnEqInset.TabIndex = 1
        Me.btnEqInset.Text = "تسويه حساب"
        Me.btnEqInset.UseVisualStyleBackColor = True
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
        Me.Code.HeaderText = "کد"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = True
        Me.Code.Width = 70
        '
        'Caption
        '
        Me.Caption.HeaderText = "عنوان"
        Me.Caption.Name = "Caption"
        Me.Caption.ReadOnly = True
        '
        'PName
        '
        Me.PName.HeaderText = "نام شخص"
        Me.PName.Name = "PName"
        Me.PName.ReadOnly = True
        '
        'NickName
        '
        Me.NickName.HeaderText = "نام مستعار"
        Me.NickName.Name = "NickName"
        Me.NickName.ReadOnly = True
        '
        'Bed
        '
        DataGridViewCellStyle9.Format = "###,0.##"
        Me.Bed.DefaultCellStyle = DataGridViewCellStyle9
        Me.Bed.HeaderText = "بدهکار"
        Me.Bed.Name = "Bed"
        Me.Bed.ReadOnly = True
        Me.Bed.Width = 120
        '
        'Bes
        '
        DataGridViewCellStyle10.Format = "###,0.##"
        Me.Bes.DefaultCellStyle = DataGridViewCellStyle10
        Me.Bes.HeaderText = "بستانکار"
        Me.Bes.Name = "Bes"
        Me.Bes.ReadOnly = True
        '
        'CompanyName
        '
        Me.CompanyName.HeaderText = "نام شرکت"
        Me.CompanyName.Name = "CompanyName"
        Me.CompanyName.ReadOnly = True
        '
        'BusinessTitle
        '
        Me.BusinessTitle.HeaderText = "عنوان شغلی"
        Me.BusinessTitle.Name = "BusinessTitle"
        Me.BusinessTitle.ReadOnly = True
        '
        'EconomicCode
        '
        Me.EconomicCode.HeaderText = "کد اقتصادی"
        Me.EconomicCode.Name = "EconomicCode"
        Me.EconomicCode.ReadOnly = True
        '
        'PostalCode
        '
        Me.PostalCode.HeaderText = "کد پستی"
        Me.PostalCode.Name = "PostalCode"
        Me.PostalCode.ReadOnly = True
        '
        'NationalCode
        '
        Me.NationalCode.HeaderText = "کد ملی"
        Me.NationalCode.Name = "NationalCode"
        Me.NationalCode.ReadOnly = True
        '
        'AccountNo
        '
        Me.AccountNo.HeaderText = "شماره حساب"
        Me.AccountNo.Name = "AccountNo"
        Me.AccountNo.ReadOnly = True
        '
        'ShabaNo
        '
        Me.ShabaNo.HeaderText = "شماره شبا"
        Me.ShabaNo.Name = "ShabaNo"
        Me.ShabaNo.ReadOnly = True
        '
        'ATMCardNo
        '
        Me.ATMCardNo.HeaderText = "شماره کارت"
        Me.ATMCardNo.Name = "ATMCardNo"
        Me.ATMCardNo.ReadOnly = True
        '
        'HTel
        '
        Me.HTel.HeaderText = "تلفن منزل"
        Me.HTel.Name = "HTel"
        Me.HTel.ReadOnly = True
        '
        'STel
        '
        Me.STel.HeaderText = "تلفن محل کار"
        Me.STel.Name = "STel"
        Me.STel.ReadOnly = True
        '
        'MTel
        '
        Me.MTel.HeaderText = "موبایل"
        Me.MTel.Name = "MTel"
        Me.MTel.ReadOnly = True
        '
        'Fax
        '
        Me.Fax.HeaderText = "فکس"
        Me.Fax.Name = "Fax"
        Me.Fax.ReadOnly = True
        '
        'HAddress
        '
        Me.HAddress.HeaderText = "آدرس منزل"
        Me.HAddress.Name = "HAddress"
        Me.HAddress.ReadOnly = True
        '
        'SAddress
        '
        Me.SAddress.HeaderText = "آدرس محل کار"
        Me.SAddress.Name = "SAddress"
        Me.SAddress.ReadOnly = True
        '
        'Credit
        '
        DataGridViewCellStyle11.Format = "###,0.##"
        Me.Credit.DefaultCellStyle = DataGridViewCellStyle11
        Me.Credit.HeaderText = "سقف اعتباری"
        Me.Credit.Name = "Credit"
        Me.Credit.ReadOnly = True
        '
        'Description
        '
        Me.Description.HeaderText = "توضیحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'PGName
        '
        Me.PGName.HeaderText = "گروه"
        Me.PGName.Name = "PGName"
        Me.PGName.ReadOnly = True
        '
        'Fee
        '
        Me.Fee.HeaderText = "في فروش"
        Me.Fee.Name = "Fee"
        Me.Fee.ReadOnly = True
        '
        'MtPercent
        '
        Me.MtPercent.HeaderText = "درصد بازاریابی"
        Me.MtPercent.Name = "MtPercent"
        Me.MtPercent.ReadOnly = True
        '
        'DiscountPercent
        '
        Me.DiscountPercent.HeaderText = "درصد تخفیف"
        Me.DiscountPercent.Name = "DiscountPercent"
        Me.DiscountPercent.ReadOnly = True
        '
        'Active
        '
        Me.Active.HeaderText = "فعال"
        Me.Active.Name = "Active"
        Me.Active.ReadOnly = True
        '
        'BirthDate
        '
        Me.BirthDate.HeaderText = "تاریخ تولد"
        Me.BirthDate.Name = "BirthDate"
        Me.BirthDate.ReadOnly = True
        '
        'ID
        '
        Me.ID.HeaderText = "سریال"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'IsDriver
        '
        Me.IsDriver.HeaderText = "راننده"
        Me.IsDriver.Name = "IsDriver"
        Me.IsDriver.ReadOnly = True
        '
        'InvoiceD
        '
        Me.InvoiceD.HeaderText = "تاریخ آخرین فاکتور خرید"
        Me.InvoiceD.Name = "InvoiceD"
        Me.InvoiceD.ReadOnly = True
        Me.InvoiceD.Width = 160
        '
        'frmPersons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(1183, 444)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPersons"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "اشخاص"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tls As ToolStrip
    Friend WithEvents btnRefresh As ToolStripButton
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbxFilter As GroupBox
    Friend WithEvents cboPGName As ComboBox
    Friend WithEvents cboDescription As ComboBox
    Friend WithEvents cboPName As ComboBox
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents txtDescription As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtFCredit As TextBox
    Friend WithEvents txtTCredit As TextBox
    Friend WithEvents btnInsert As Button
    Friend WithEvents btnUpdate As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnPHistory As Button
    Friend WithEvents pnlBottom As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents txtBes As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtBed As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents chkBes As CheckBox
    Friend WithEvents chkBedBes As CheckBox
    Friend WithEvents chkBed As CheckBox
    Friend WithEvents btnPrint As ToolStripDropDownButton
    Friend WithEvents mnuAllRows As ToolStripMenuItem
    Friend WithEvents mnuSelectedRows As ToolStripMenuItem
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtFMtPercent As TextBox
    Friend WithEvents txtTMtPercent As TextBox
    Friend WithEvents btnEqInset As Button
    Friend WithEvents chkInActive As CheckBox
    Friend WithEvents chkActive As CheckBox
    Public WithEvents dgv As DataGridView
    Friend WithEvents btnSms As ToolStripDropDownButton
    Friend WithEvents mnuSmsAll As ToolStripMenuItem
    Friend WithEvents mnuSmsSelected As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents btnImport As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents btnOpticalProps As Button
    Friend WithEvents chkZero As CheckBox
    Friend WithEvents mskBirthDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents chkBirthDate As CheckBox
    Friend WithEvents chkIsDriver As CheckBox
    Friend WithEvents RadifNo As DataGridViewTextBoxColumn
    Friend WithEvents Code As DataGridViewTextBoxColumn
    Friend WithEvents Caption As DataGridViewTextBoxColumn
    Friend WithEvents PName As DataGridViewTextBoxColumn
    Friend WithEvents NickName As DataGridViewTextBoxColumn
    Friend WithEvents Bed As DataGridViewTextBoxColumn
    Friend WithEvents Bes As DataGridViewTextBoxColumn
    Friend WithEvents CompanyName As DataGridViewTextBoxColumn
    Friend WithEvents BusinessTitle As DataGridViewTextBoxColumn
    Friend WithEvents EconomicCode As DataGridViewTextBoxColumn
    Friend WithEvents PostalCode As DataGridViewTextBoxColumn
    Friend WithEvents NationalCode As DataGridViewTextBoxColumn
    Friend WithEvents AccountNo As DataGridViewTextBoxColumn
    Friend WithEvents ShabaNo As DataGridViewTextBoxColumn
    Friend WithEvents ATMCardNo As DataGridViewTextBoxColumn
    Friend WithEvents HTel As DataGridViewTextBoxColumn
    Friend WithEvents STel As DataGridViewTextBoxColumn
    Friend WithEvents MTel As DataGridViewTextBoxColumn
    Friend WithEvents Fax As DataGridViewTextBoxColumn
    Friend WithEvents HAddress As DataGridViewTextBoxColumn
    Friend WithEvents SAddress As DataGridViewTextBoxColumn
    Friend WithEvents Credit As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents PGName As DataGridViewTextBoxColumn
    Friend WithEvents Fee As DataGridViewTextBoxColumn
    Friend WithEvents MtPercent As DataGridViewTextBoxColumn
    Friend WithEvents DiscountPercent As DataGridViewTextBoxColumn
    Friend WithEvents Active As DataGridViewCheckBoxColumn
    Friend WithEvents BirthDate As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents IsDriver As DataGridViewCheckBoxColumn
    Friend WithEvents InvoiceD As DataGridViewTextBoxColumn
End Class
