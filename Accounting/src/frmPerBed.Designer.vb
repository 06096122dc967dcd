<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPerBed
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv = New System.Windows.Forms.DataGridView()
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
        Me.Active = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BirthDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.chkPName = New System.Windows.Forms.CheckBox()
        Me.cboPGName = New System.Windows.Forms.ComboBox()
        Me.chkPGName = New System.Windows.Forms.CheckBox()
        Me.chkInActive = New System.Windows.Forms.CheckBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkCredit = New System.Windows.Forms.CheckBox()
        Me.chkEqualTo = New System.Windows.Forms.CheckBox()
        Me.chkFromTo = New System.Windows.Forms.CheckBox()
        Me.cboEqual = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.txtEqual = New System.Windows.Forms.TextBox()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPHistory = New System.Windows.Forms.Button()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBed = New System.Windows.Forms.TextBox()
        Me.btnEqInset = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.btnSendSms = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuSmsAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSmsSelected = New System.Windows.Forms.ToolStripMenuItem()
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
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Code, Me.Caption, Me.PName, Me.NickName, Me.Bed, Me.Bes, Me.CompanyName, Me.BusinessTitle, Me.EconomicCode, Me.PostalCode, Me.NationalCode, Me.AccountNo, Me.ShabaNo, Me.ATMCardNo, Me.HTel, Me.STel, Me.MTel, Me.Fax, Me.HAddress, Me.SAddress, Me.Credit, Me.Description, Me.PGName, Me.Fee, Me.MtPercent, Me.Active, Me.BirthDate, Me.ID})
        Me.dgv.GridColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(988, 335)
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
        DataGridViewCellStyle3.Format = "###,0.##"
        DataGridViewCellStyle3.NullValue = """"""
        Me.Bed.DefaultCellStyle = DataGridViewCellStyle3
        Me.Bed.HeaderText = "بدهکار"
        Me.Bed.Name = "Bed"
        Me.Bed.ReadOnly = True
        Me.Bed.Width = 120
        '
        'Bes
        '
        Me.Bes.HeaderText = "بستانکار"
        Me.Bes.Name = "Bes"
        Me.Bes.ReadOnly = True
        Me.Bes.Visible = False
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
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch, Me.ToolStripSeparator3, Me.btnSendSms})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(988, 25)
        Me.tls.TabIndex = 1
        Me.tls.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.Panel1)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.Label1)
        Me.gbxFilter.Controls.Add(Me.chkCredit)
        Me.gbxFilter.Controls.Add(Me.chkEqualTo)
        Me.gbxFilter.Controls.Add(Me.chkFromTo)
        Me.gbxFilter.Controls.Add(Me.cboEqual)
        Me.gbxFilter.Controls.Add(Me.btnCancel)
        Me.gbxFilter.Controls.Add(Me.btnOK)
        Me.gbxFilter.Controls.Add(Me.txtFrom)
        Me.gbxFilter.Controls.Add(Me.txtEqual)
        Me.gbxFilter.Controls.Add(Me.txtTo)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(322, 72)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(345, 187)
        Me.gbxFilter.TabIndex = 0
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "فيلتر"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cboPName)
        Me.Panel1.Controls.Add(Me.chkPName)
        Me.Panel1.Controls.Add(Me.cboPGName)
        Me.Panel1.Controls.Add(Me.chkPGName)
        Me.Panel1.Controls.Add(Me.chkInActive)
        Me.Panel1.Controls.Add(Me.chkActive)
        Me.Panel1.Location = New System.Drawing.Point(6, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(333, 57)
        Me.Panel1.TabIndex = 0
        '
        'cboPName
        '
        Me.cboPName.Enabled = False
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(6, 4)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.Size = New System.Drawing.Size(244, 21)
        Me.cboPName.TabIndex = 1
        '
        'chkPName
        '
        Me.chkPName.AutoSize = True
        Me.chkPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPName.ForeColor = System.Drawing.Color.Black
        Me.chkPName.Location = New System.Drawing.Point(255, 6)
        Me.chkPName.Name = "chkPName"
        Me.chkPName.Size = New System.Drawing.Size(73, 17)
        Me.chkPName.TabIndex = 0
        Me.chkPName.Text = "نام شخص"
        Me.chkPName.UseVisualStyleBackColor = True
        '
        'cboPGName
        '
        Me.cboPGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPGName.Enabled = False
        Me.cboPGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPGName.FormattingEnabled = True
        Me.cboPGName.Location = New System.Drawing.Point(114, 31)
        Me.cboPGName.Name = "cboPGName"
        Me.cboPGName.Size = New System.Drawing.Size(136, 21)
        Me.cboPGName.TabIndex = 3
        '
        'chkPGName
        '
        Me.chkPGName.AutoSize = True
        Me.chkPGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPGName.ForeColor = System.Drawing.Color.Black
        Me.chkPGName.Location = New System.Drawing.Point(248, 33)
        Me.chkPGName.Name = "chkPGName"
        Me.chkPGName.Size = New System.Drawing.Size(80, 17)
        Me.chkPGName.TabIndex = 2
        Me.chkPGName.Text = "گروه شخص"
        Me.chkPGName.UseVisualStyleBackColor = True
        '
        'chkInActive
        '
        Me.chkInActive.AutoSize = True
        Me.chkInActive.Checked = True
        Me.chkInActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkInActive.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkInActive.Location = New System.Drawing.Point(0, 33)
        Me.chkInActive.Name = "chkInActive"
        Me.chkInActive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkInActive.Size = New System.Drawing.Size(63, 17)
        Me.chkInActive.TabIndex = 5
        Me.chkInActive.Text = "غیرفعال"
        Me.chkInActive.UseVisualStyleBackColor = True
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkActive.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkActive.Location = New System.Drawing.Point(63, 33)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkActive.Size = New System.Drawing.Size(47, 17)
        Me.chkActive.TabIndex = 4
        Me.chkActive.Text = "فعال"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(234, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "از"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(110, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "تا"
        '
        'chkCredit
        '
        Me.chkCredit.AutoSize = True
        Me.chkCredit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkCredit.ForeColor = System.Drawing.Color.Black
        Me.chkCredit.Location = New System.Drawing.Point(17, 133)
        Me.chkCredit.Name = "chkCredit"
        Me.chkCredit.Size = New System.Drawing.Size(318, 17)
        Me.chkCredit.TabIndex = 9
        Me.chkCredit.Text = "افرادي كه ميزان بدهي آنها بيشتر از سقف اعتباريشان مي باشد"
        Me.chkCredit.UseVisualStyleBackColor = True
        '
        'chkEqualTo
        '
        Me.chkEqualTo.AutoSize = True
        Me.chkEqualTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkEqualTo.ForeColor = System.Drawing.Color.Black
        Me.chkEqualTo.Location = New System.Drawing.Point(253, 109)
        Me.chkEqualTo.Name = "chkEqualTo"
        Me.chkEqualTo.Size = New System.Drawing.Size(82, 17)
        Me.chkEqualTo.TabIndex = 6
        Me.chkEqualTo.Text = "ميزان بدهي"
        Me.chkEqualTo.UseVisualStyleBackColor = True
        '
        'chkFromTo
        '
        Me.chkFromTo.AutoSize = True
        Me.chkFromTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkFromTo.ForeColor = System.Drawing.Color.Black
        Me.chkFromTo.Location = New System.Drawing.Point(253, 84)
        Me.chkFromTo.Name = "chkFromTo"
        Me.chkFromTo.Size = New System.Drawing.Size(82, 17)
        Me.chkFromTo.TabIndex = 1
        Me.chkFromTo.Text = "ميزان بدهي"
        Me.chkFromTo.UseVisualStyleBackColor = True
        '
        'cboEqual
        '
        Me.cboEqual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEqual.Enabled = False
        Me.cboEqual.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboEqual.FormattingEnabled = True
        Me.cboEqual.Items.AddRange(New Object() {"بيشتر از", "كمتر از"})
        Me.cboEqual.Location = New System.Drawing.Point(130, 108)
        Me.cboEqual.Name = "cboEqual"
        Me.cboEqual.Size = New System.Drawing.Size(98, 21)
        Me.cboEqual.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(6, 158)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(66, 23)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(78, 158)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(66, 23)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtFrom
        '
        Me.txtFrom.Enabled = False
        Me.txtFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFrom.ForeColor = System.Drawing.Color.Black
        Me.txtFrom.Location = New System.Drawing.Point(130, 81)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(98, 21)
        Me.txtFrom.TabIndex = 3
        '
        'txtEqual
        '
        Me.txtEqual.Enabled = False
        Me.txtEqual.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtEqual.ForeColor = System.Drawing.Color.Black
        Me.txtEqual.Location = New System.Drawing.Point(6, 108)
        Me.txtEqual.Name = "txtEqual"
        Me.txtEqual.Size = New System.Drawing.Size(118, 21)
        Me.txtEqual.TabIndex = 8
        '
        'txtTo
        '
        Me.txtTo.Enabled = False
        Me.txtTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtTo.ForeColor = System.Drawing.Color.Black
        Me.txtTo.Location = New System.Drawing.Point(6, 81)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(98, 21)
        Me.txtTo.TabIndex = 5
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(904, 4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(76, 23)
        Me.btnUpdate.TabIndex = 0
        Me.btnUpdate.Text = "اصلاح شخص"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPHistory
        '
        Me.btnPHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPHistory.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnPHistory.Location = New System.Drawing.Point(724, 4)
        Me.btnPHistory.Name = "btnPHistory"
        Me.btnPHistory.Size = New System.Drawing.Size(85, 23)
        Me.btnPHistory.TabIndex = 2
        Me.btnPHistory.Text = "لیست حساب"
        Me.btnPHistory.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.Label4)
        Me.pnlBottom.Controls.Add(Me.txtBed)
        Me.pnlBottom.Controls.Add(Me.btnPHistory)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnEqInset)
        Me.pnlBottom.Controls.Add(Me.btnUpdate)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 362)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(988, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(226, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "جمع:"
        '
        'txtBed
        '
        Me.txtBed.BackColor = System.Drawing.SystemColors.Info
        Me.txtBed.ForeColor = System.Drawing.Color.Blue
        Me.txtBed.Location = New System.Drawing.Point(80, 6)
        Me.txtBed.Name = "txtBed"
        Me.txtBed.ReadOnly = True
        Me.txtBed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBed.Size = New System.Drawing.Size(143, 21)
        Me.txtBed.TabIndex = 5
        Me.txtBed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnEqInset
        '
        Me.btnEqInset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEqInset.Location = New System.Drawing.Point(815, 4)
        Me.btnEqInset.Name = "btnEqInset"
        Me.btnEqInset.Size = New System.Drawing.Size(83, 23)
        Me.btnEqInset.TabIndex = 1
        Me.btnEqInset.Text = "تسويه حساب"
        Me.btnEqInset.UseVisualStyleBackColor = True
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
        'btnSearch
        '
        Me.btnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSearch.Image = My.Resources.Resources.search
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(23, 22)
        Me.btnSearch.Text = "جستجو"
        '
        'btnSendSms
        '
        Me.btnSendSms.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSendSms.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSmsAll, Me.mnuSmsSelected})
        Me.btnSendSms.Enabled = False
        Me.btnSendSms.Image = My.Resources.Resources.sms
        Me.btnSendSms.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSendSms.Name = "btnSendSms"
        Me.btnSendSms.Size = New System.Drawing.Size(29, 22)
        Me.btnSendSms.Text = "ToolStripDropDownButton1"
        Me.btnSendSms.ToolTipText = "ارسال پیامک"
        '
        'mnuSmsAll
        '
        Me.mnuSmsAll.Name = "mnuSmsAll"
        Me.mnuSmsAll.Size = New System.Drawing.Size(223, 22)
        Me.mnuSmsAll.Text = "ارسال برای تمام ردیف ها"
        '
        'mnuSmsSelected
        '
        Me.mnuSmsSelected.Name = "mnuSmsSelected"
        Me.mnuSmsSelected.Size = New System.Drawing.Size(223, 22)
        Me.mnuSmsSelected.Text = "ارسال برای ردیفهای انتخاب شده"
        '
        'frmPerBed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(988, 396)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmPerBed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "بدهكاران"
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

    Friend WithEvents tls As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents cboPGName As System.Windows.Forms.ComboBox
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkPGName As System.Windows.Forms.CheckBox
    Friend WithEvents chkPName As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPHistory As System.Windows.Forms.Button
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBed As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAllRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectedRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEqInset As System.Windows.Forms.Button
    Friend WithEvents chkInActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents cboEqual As System.Windows.Forms.ComboBox
    Friend WithEvents txtEqual As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents chkCredit As System.Windows.Forms.CheckBox
    Friend WithEvents chkEqualTo As System.Windows.Forms.CheckBox
    Friend WithEvents chkFromTo As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSendSms As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuSmsAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSmsSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadifNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Caption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NickName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CompanyName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BusinessTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EconomicCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PostalCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NationalCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShabaNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ATMCardNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HTel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MTel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Credit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PGName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MtPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Active As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BirthDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
