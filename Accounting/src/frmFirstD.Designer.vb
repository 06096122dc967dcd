Partial Class frmFirstD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpGood = New System.Windows.Forms.TabPage()
        Me.dgvGood = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpecialCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PtID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpPersons = New System.Windows.Forms.TabPage()
        Me.dgvPersons = New System.Windows.Forms.DataGridView()
        Me.PRadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpBank = New System.Windows.Forms.TabPage()
        Me.dgvBank = New System.Windows.Forms.DataGridView()
        Me.BRadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpCash = New System.Windows.Forms.TabPage()
        Me.dgvCash = New System.Windows.Forms.DataGridView()
        Me.CRadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpPCheque = New System.Windows.Forms.TabPage()
        Me.pnlPCheque = New System.Windows.Forms.Panel()
        Me.btnDeletePC = New System.Windows.Forms.Button()
        Me.btnUpdatePC = New System.Windows.Forms.Button()
        Me.btnInsertPC = New System.Windows.Forms.Button()
        Me.dgvPCheque = New System.Windows.Forms.DataGridView()
        Me.PCRadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCSerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCIDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCRDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCBName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FKBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpRCheque = New System.Windows.Forms.TabPage()
        Me.pnlRCheque = New System.Windows.Forms.Panel()
        Me.btnDeleteRC = New System.Windows.Forms.Button()
        Me.btnUpdateRC = New System.Windows.Forms.Button()
        Me.btnInsertRC = New System.Windows.Forms.Button()
        Me.dgvRCheque = New System.Windows.Forms.DataGridView()
        Me.RCRadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCSerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCIDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCRDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCBName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCAccountNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCAccountOwner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RRState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpFurniture = New System.Windows.Forms.TabPage()
        Me.dgvFurniture = New System.Windows.Forms.DataGridView()
        Me.FrRadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbpMoney = New System.Windows.Forms.TabPage()
        Me.dgvMoney = New System.Windows.Forms.DataGridView()
        Me.MRadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtBes = New System.Windows.Forms.TextBox()
        Me.txtBed = New System.Windows.Forms.TextBox()
        Me.txtMID = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtIVID = New System.Windows.Forms.TextBox()
        Me.txtSanadID = New System.Windows.Forms.TextBox()
        Me.gbxBed = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFurniture = New System.Windows.Forms.TextBox()
        Me.txtRCheque = New System.Windows.Forms.TextBox()
        Me.txtGood = New System.Windows.Forms.TextBox()
        Me.txtPBed = New System.Windows.Forms.TextBox()
        Me.txtBank = New System.Windows.Forms.TextBox()
        Me.txtCash = New System.Windows.Forms.TextBox()
        Me.gbxBes = New System.Windows.Forms.GroupBox()
        Me.txtPBes = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMoney = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPCheque = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblMandeh = New System.Windows.Forms.Label()
        Me.txtMandeh = New System.Windows.Forms.TextBox()
        Me.tbc.SuspendLayout()
        Me.tbpGood.SuspendLayout()
        CType(Me.dgvGood, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpPersons.SuspendLayout()
        CType(Me.dgvPersons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpBank.SuspendLayout()
        CType(Me.dgvBank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpCash.SuspendLayout()
        CType(Me.dgvCash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpPCheque.SuspendLayout()
        Me.pnlPCheque.SuspendLayout()
        CType(Me.dgvPCheque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpRCheque.SuspendLayout()
        Me.pnlRCheque.SuspendLayout()
        CType(Me.dgvRCheque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpFurniture.SuspendLayout()
        CType(Me.dgvFurniture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpMoney.SuspendLayout()
        CType(Me.dgvMoney, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.gbxBed.SuspendLayout()
        Me.gbxBes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbc
        '
        Me.tbc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbc.Controls.Add(Me.tbpGood)
        Me.tbc.Controls.Add(Me.tbpPersons)
        Me.tbc.Controls.Add(Me.tbpBank)
        Me.tbc.Controls.Add(Me.tbpCash)
        Me.tbc.Controls.Add(Me.tbpPCheque)
        Me.tbc.Controls.Add(Me.tbpRCheque)
        Me.tbc.Controls.Add(Me.tbpFurniture)
        Me.tbc.Controls.Add(Me.tbpMoney)
        Me.tbc.Location = New System.Drawing.Point(0, 0)
        Me.tbc.Multiline = True
        Me.tbc.Name = "tbc"
        Me.tbc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbc.RightToLeftLayout = True
        Me.tbc.SelectedIndex = 0
        Me.tbc.Size = New System.Drawing.Size(883, 260)
        Me.tbc.TabIndex = 0
        '
        'tbpGood
        '
        Me.tbpGood.Controls.Add(Me.dgvGood)
        Me.tbpGood.Location = New System.Drawing.Point(4, 22)
        Me.tbpGood.Name = "tbpGood"
        Me.tbpGood.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpGood.Size = New System.Drawing.Size(875, 234)
        Me.tbpGood.TabIndex = 0
        Me.tbpGood.Text = "موجودي كالا"
        Me.tbpGood.UseVisualStyleBackColor = True
        '
        'dgvGood
        '
        Me.dgvGood.AllowUserToAddRows = False
        Me.dgvGood.AllowUserToDeleteRows = False
        Me.dgvGood.AllowUserToResizeRows = False
        Me.dgvGood.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGood.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvGood.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgvGood.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGood.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.ID, Me.Code, Me.SpecialCode, Me.Gname, Me.PtID})
        Me.dgvGood.Location = New System.Drawing.Point(1, 0)
        Me.dgvGood.MultiSelect = False
        Me.dgvGood.Name = "dgvGood"
        Me.dgvGood.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgvGood.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.dgvGood.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGood.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGood.Size = New System.Drawing.Size(874, 232)
        Me.dgvGood.TabIndex = 0
        '
        'RadifNo
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RadifNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ID
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ID.DefaultCellStyle = DataGridViewCellStyle3
        Me.ID.HeaderText = "سريال"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'Code
        '
        Me.Code.HeaderText = "کد"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = True
        '
        'SpecialCode
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SpecialCode.DefaultCellStyle = DataGridViewCellStyle4
        Me.SpecialCode.HeaderText = "کد ویژه"
        Me.SpecialCode.Name = "SpecialCode"
        Me.SpecialCode.ReadOnly = True
        '
        'Gname
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Gname.DefaultCellStyle = DataGridViewCellStyle5
        Me.Gname.HeaderText = "نام کالا"
        Me.Gname.Name = "Gname"
        Me.Gname.ReadOnly = True
        '
        'PtID
        '
        Me.PtID.HeaderText = "PtID"
        Me.PtID.Name = "PtID"
        Me.PtID.ReadOnly = True
        Me.PtID.Visible = False
        '
        'tbpPersons
        '
        Me.tbpPersons.Controls.Add(Me.dgvPersons)
        Me.tbpPersons.Location = New System.Drawing.Point(4, 22)
        Me.tbpPersons.Name = "tbpPersons"
        Me.tbpPersons.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPersons.Size = New System.Drawing.Size(875, 234)
        Me.tbpPersons.TabIndex = 1
        Me.tbpPersons.Text = "حساب اشخاص"
        Me.tbpPersons.UseVisualStyleBackColor = True
        '
        'dgvPersons
        '
        Me.dgvPersons.AllowUserToAddRows = False
        Me.dgvPersons.AllowUserToDeleteRows = False
        Me.dgvPersons.AllowUserToResizeRows = False
        Me.dgvPersons.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPersons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPersons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPersons.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PRadifNo, Me.PID, Me.PName, Me.Bed, Me.Bes})
        Me.dgvPersons.Location = New System.Drawing.Point(1, 0)
        Me.dgvPersons.MultiSelect = False
        Me.dgvPersons.Name = "dgvPersons"
        Me.dgvPersons.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgvPersons.RowHeadersVisible = False
        Me.dgvPersons.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPersons.Size = New System.Drawing.Size(874, 232)
        Me.dgvPersons.TabIndex = 0
        '
        'PRadifNo
        '
        Me.PRadifNo.HeaderText = "ردیف"
        Me.PRadifNo.Name = "PRadifNo"
        Me.PRadifNo.ReadOnly = True
        Me.PRadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'PID
        '
        Me.PID.HeaderText = "کد"
        Me.PID.Name = "PID"
        Me.PID.ReadOnly = True
        '
        'PName
        '
        Me.PName.HeaderText = "نام"
        Me.PName.Name = "PName"
        Me.PName.ReadOnly = True
        '
        'Bed
        '
        Me.Bed.HeaderText = "بدهکار"
        Me.Bed.Name = "Bed"
        '
        'Bes
        '
        Me.Bes.HeaderText = "بستانکار"
        Me.Bes.Name = "Bes"
        '
        'tbpBank
        '
        Me.tbpBank.Controls.Add(Me.dgvBank)
        Me.tbpBank.Location = New System.Drawing.Point(4, 22)
        Me.tbpBank.Name = "tbpBank"
        Me.tbpBank.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpBank.Size = New System.Drawing.Size(875, 234)
        Me.tbpBank.TabIndex = 2
        Me.tbpBank.Text = "بانک"
        Me.tbpBank.UseVisualStyleBackColor = True
        '
        'dgvBank
        '
        Me.dgvBank.AllowUserToAddRows = False
        Me.dgvBank.AllowUserToDeleteRows = False
        Me.dgvBank.AllowUserToResizeRows = False
        Me.dgvBank.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBank.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvBank.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBank.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BRadifNo, Me.BID, Me.BName, Me.BAmount})
        Me.dgvBank.Location = New System.Drawing.Point(1, 0)
        Me.dgvBank.MultiSelect = False
        Me.dgvBank.Name = "dgvBank"
        Me.dgvBank.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgvBank.RowHeadersVisible = False
        Me.dgvBank.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBank.Size = New System.Drawing.Size(874, 232)
        Me.dgvBank.TabIndex = 0
        '
        'BRadifNo
        '
        Me.BRadifNo.HeaderText = "ردیف"
        Me.BRadifNo.Name = "BRadifNo"
        Me.BRadifNo.ReadOnly = True
        Me.BRadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'BID
        '
        Me.BID.HeaderText = "کد"
        Me.BID.Name = "BID"
        Me.BID.ReadOnly = True
        '
        'BName
        '
        Me.BName.HeaderText = "نام"
        Me.BName.Name = "BName"
        Me.BName.ReadOnly = True
        '
        'BAmount
        '
        Me.BAmount.HeaderText = "موجودي اوليه"
        Me.BAmount.Name = "BAmount"
        '
        'tbpCash
        '
        Me.tbpCash.Controls.Add(Me.dgvCash)
        Me.tbpCash.Location = New System.Drawing.Point(4, 22)
        Me.tbpCash.Name = "tbpCash"
        Me.tbpCash.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpCash.Size = New System.Drawing.Size(875, 234)
        Me.tbpCash.TabIndex = 3
        Me.tbpCash.Text = "صندوق"
        Me.tbpCash.UseVisualStyleBackColor = True
        '
        'dgvCash
        '
        Me.dgvCash.AllowUserToAddRows = False
        Me.dgvCash.AllowUserToDeleteRows = False
        Me.dgvCash.AllowUserToResizeRows = False
        Me.dgvCash.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCash.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCash.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCash.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CRadifNo, Me.CID, Me.CName, Me.CAmount})
        Me.dgvCash.Location = New System.Drawing.Point(1, 0)
        Me.dgvCash.MultiSelect = False
        Me.dgvCash.Name = "dgvCash"
        Me.dgvCash.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgvCash.RowHeadersVisible = False
        Me.dgvCash.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCash.Size = New System.Drawing.Size(874, 232)
        Me.dgvCash.TabIndex = 0
        '
        'CRadifNo
        '
        Me.CRadifNo.HeaderText = "ردیف"
        Me.CRadifNo.Name = "CRadifNo"
        Me.CRadifNo.ReadOnly = True
        Me.CRadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'CID
        '
        Me.CID.HeaderText = "کد"
        Me.CID.Name = "CID"
        Me.CID.ReadOnly = True
        '
        'CName
        '
        Me.CName.HeaderText = "نام"
        Me.CName.Name = "CName"
        Me.CName.ReadOnly = True
        '
        'CAmount
        '
        Me.CAmount.HeaderText = "موجودي اوليه"
        Me.CAmount.Name = "CAmount"
        '
        'tbpPCheque
        '
        Me.tbpPCheque.Controls.Add(Me.pnlPCheque)
        Me.tbpPCheque.Controls.Add(Me.dgvPCheque)
        Me.tbpPCheque.Location = New System.Drawing.Point(4, 22)
        Me.tbpPCheque.Name = "tbpPCheque"
        Me.tbpPCheque.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPCheque.Size = New System.Drawing.Size(875, 234)
        Me.tbpPCheque.TabIndex = 4
        Me.tbpPCheque.Text = "چکهای پرداختی"
        Me.tbpPCheque.UseVisualStyleBackColor = True
        '
        'pnlPCheque
        '
        Me.pnlPCheque.Controls.Add(Me.btnDeletePC)
        Me.pnlPCheque.Controls.Add(Me.btnUpdatePC)
        Me.pnlPCheque.Controls.Add(Me.btnInsertPC)
        Me.pnlPCheque.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPCheque.Location = New System.Drawing.Point(3, 197)
        Me.pnlPCheque.Name = "pnlPCheque"
        Me.pnlPCheque.Size = New System.Drawing.Size(869, 34)
        Me.pnlPCheque.TabIndex = 1
        '
        'btnDeletePC
        '
        Me.btnDeletePC.ForeColor = System.Drawing.Color.Red
        Me.btnDeletePC.Location = New System.Drawing.Point(401, 5)
        Me.btnDeletePC.Name = "btnDeletePC"
        Me.btnDeletePC.Size = New System.Drawing.Size(75, 23)
        Me.btnDeletePC.TabIndex = 2
        Me.btnDeletePC.Text = "حذف چک"
        Me.btnDeletePC.UseVisualStyleBackColor = True
        '
        'btnUpdatePC
        '
        Me.btnUpdatePC.Location = New System.Drawing.Point(482, 5)
        Me.btnUpdatePC.Name = "btnUpdatePC"
        Me.btnUpdatePC.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdatePC.TabIndex = 1
        Me.btnUpdatePC.Text = "اصلاح چک"
        Me.btnUpdatePC.UseVisualStyleBackColor = True
        '
        'btnInsertPC
        '
        Me.btnInsertPC.Location = New System.Drawing.Point(563, 5)
        Me.btnInsertPC.Name = "btnInsertPC"
        Me.btnInsertPC.Size = New System.Drawing.Size(75, 23)
        Me.btnInsertPC.TabIndex = 0
        Me.btnInsertPC.Text = "چک جدید"
        Me.btnInsertPC.UseVisualStyleBackColor = True
        '
        'dgvPCheque
        '
        Me.dgvPCheque.AllowUserToAddRows = False
        Me.dgvPCheque.AllowUserToDeleteRows = False
        Me.dgvPCheque.AllowUserToResizeRows = False
        Me.dgvPCheque.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPCheque.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPCheque.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPCheque.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PCRadifNo, Me.PCSerialNo, Me.PCAmount, Me.PCIDate, Me.PCRDate, Me.PCPName, Me.PCPID, Me.PCBName, Me.FKBID, Me.PCComment, Me.PCDescription, Me.PCID, Me.RState})
        Me.dgvPCheque.Location = New System.Drawing.Point(1, 0)
        Me.dgvPCheque.MultiSelect = False
        Me.dgvPCheque.Name = "dgvPCheque"
        Me.dgvPCheque.ReadOnly = True
        Me.dgvPCheque.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgvPCheque.RowHeadersVisible = False
        Me.dgvPCheque.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPCheque.Size = New System.Drawing.Size(874, 196)
        Me.dgvPCheque.TabIndex = 0
        '
        'PCRadifNo
        '
        Me.PCRadifNo.HeaderText = "ردیف"
        Me.PCRadifNo.Name = "PCRadifNo"
        Me.PCRadifNo.ReadOnly = True
        Me.PCRadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'PCSerialNo
        '
        Me.PCSerialNo.HeaderText = "شماره چک"
        Me.PCSerialNo.Name = "PCSerialNo"
        Me.PCSerialNo.ReadOnly = True
        Me.PCSerialNo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'PCAmount
        '
        Me.PCAmount.HeaderText = "مبلغ"
        Me.PCAmount.Name = "PCAmount"
        Me.PCAmount.ReadOnly = True
        '
        'PCIDate
        '
        Me.PCIDate.HeaderText = "تاريخ صدور"
        Me.PCIDate.Name = "PCIDate"
        Me.PCIDate.ReadOnly = True
        '
        'PCRDate
        '
        Me.PCRDate.HeaderText = "سررسید"
        Me.PCRDate.Name = "PCRDate"
        Me.PCRDate.ReadOnly = True
        '
        'PCPName
        '
        Me.PCPName.HeaderText = "گیرنده چک"
        Me.PCPName.Name = "PCPName"
        Me.PCPName.ReadOnly = True
        '
        'PCPID
        '
        Me.PCPID.HeaderText = "PCPID"
        Me.PCPID.Name = "PCPID"
        Me.PCPID.ReadOnly = True
        Me.PCPID.Visible = False
        '
        'PCBName
        '
        Me.PCBName.HeaderText = "بانک"
        Me.PCBName.Name = "PCBName"
        Me.PCBName.ReadOnly = True
        '
        'FKBID
        '
        Me.FKBID.HeaderText = "FKBID"
        Me.FKBID.Name = "FKBID"
        Me.FKBID.ReadOnly = True
        Me.FKBID.Visible = False
        '
        'PCComment
        '
        Me.PCComment.HeaderText = "دروجه / بابت"
        Me.PCComment.Name = "PCComment"
        Me.PCComment.ReadOnly = True
        '
        'PCDescription
        '
        Me.PCDescription.HeaderText = "توضيحات"
        Me.PCDescription.Name = "PCDescription"
        Me.PCDescription.ReadOnly = True
        '
        'PCID
        '
        Me.PCID.HeaderText = "سریال"
        Me.PCID.Name = "PCID"
        Me.PCID.ReadOnly = True
        '
        'RState
        '
        Me.RState.HeaderText = "RState"
        Me.RState.Name = "RState"
        Me.RState.ReadOnly = True
        Me.RState.Visible = False
        '
        'tbpRCheque
        '
        Me.tbpRCheque.Controls.Add(Me.pnlRCheque)
        Me.tbpRCheque.Controls.Add(Me.dgvRCheque)
        Me.tbpRCheque.Location = New System.Drawing.Point(4, 22)
        Me.tbpRCheque.Name = "tbpRCheque"
        Me.tbpRCheque.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRCheque.Size = New System.Drawing.Size(875, 234)
        Me.tbpRCheque.TabIndex = 5
        Me.tbpRCheque.Text = "چکهای دریافتی"
        Me.tbpRCheque.UseVisualStyleBackColor = True
        '
        'pnlRCheque
        '
        Me.pnlRCheque.Controls.Add(Me.btnDeleteRC)
        Me.pnlRCheque.Controls.Add(Me.btnUpdateRC)
        Me.pnlRCheque.Controls.Add(Me.btnInsertRC)
        Me.pnlRCheque.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRCheque.Location = New System.Drawing.Point(3, 197)
        Me.pnlRCheque.Name = "pnlRCheque"
        Me.pnlRCheque.Size = New System.Drawing.Size(869, 34)
        Me.pnlRCheque.TabIndex = 1
        '
        'btnDeleteRC
        '
        Me.btnDeleteRC.ForeColor = System.Drawing.Color.Red
        Me.btnDeleteRC.Location = New System.Drawing.Point(401, 5)
        Me.btnDeleteRC.Name = "btnDeleteRC"
        Me.btnDeleteRC.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteRC.TabIndex = 2
        Me.btnDeleteRC.Text = "حذف چک"
        Me.btnDeleteRC.UseVisualStyleBackColor = True
        '
        'btnUpdateRC
        '
        Me.btnUpdateRC.Location = New System.Drawing.Point(482, 5)
        Me.btnUpdateRC.Name = "btnUpdateRC"
        Me.btnUpdateRC.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdateRC.TabIndex = 1
        Me.btnUpdateRC.Text = "اصلاح چک"
        Me.btnUpdateRC.UseVisualStyleBackColor = True
        '
        'btnInsertRC
        '
        Me.btnInsertRC.Location = New System.Drawing.Point(563, 5)
        Me.btnInsertRC.Name = "btnInsertRC"
        Me.btnInsertRC.Size = New System.Drawing.Size(75, 23)
        Me.btnInsertRC.TabIndex = 0
        Me.btnInsertRC.Text = "چک جدید"
        Me.btnInsertRC.UseVisualStyleBackColor = True
        '
        'dgvRCheque
        '
        Me.dgvRCheque.AllowUserToAddRows = False
        Me.dgvRCheque.AllowUserToDeleteRows = False
        Me.dgvRCheque.AllowUserToResizeRows = False
        Me.dgvRCheque.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRCheque.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvRCheque.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRCheque.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RCRadifNo, Me.RCSerialNo, Me.RCAmount, Me.RCIDate, Me.RCRDate, Me.RCBName, Me.RCPName, Me.RCPID, Me.RCAccountNo, Me.RCAccountOwner, Me.RCDescription, Me.RCID, Me.RRState})
        Me.dgvRCheque.Location = New System.Drawing.Point(1, 0)
        Me.dgvRCheque.MultiSelect = False
        Me.dgvRCheque.Name = "dgvRCheque"
        Me.dgvRCheque.ReadOnly = True
        Me.dgvRCheque.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgvRCheque.RowHeadersVisible = False
        Me.dgvRCheque.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRCheque.Size = New System.Drawing.Size(874, 196)
        Me.dgvRCheque.TabIndex = 0
        '
        'RCRadifNo
        '
        Me.RCRadifNo.HeaderText = "ردیف"
        Me.RCRadifNo.Name = "RCRadifNo"
        Me.RCRadifNo.ReadOnly = True
        Me.RCRadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'RCSerialNo
        '
        Me.RCSerialNo.HeaderText = "شماره چک"
        Me.RCSerialNo.Name = "RCSerialNo"
        Me.RCSerialNo.ReadOnly = True
        Me.RCSerialNo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'RCAmount
        '
        Me.RCAmount.HeaderText = "مبلغ"
        Me.RCAmount.Name = "RCAmount"
        Me.RCAmount.ReadOnly = True
        '
        'RCIDate
        '
        Me.RCIDate.HeaderText = "تاريخ صدور"
        Me.RCIDate.Name = "RCIDate"
        Me.RCIDate.ReadOnly = True
        '
        'RCRDate
        '
        Me.RCRDate.HeaderText = "سررسید"
        Me.RCRDate.Name = "RCRDate"
        Me.RCRDate.ReadOnly = True
        '
        'RCBName
        '
        Me.RCBName.HeaderText = "بانک"
        Me.RCBName.Name = "RCBName"
        Me.RCBName.ReadOnly = True
        '
        'RCPName
        '
        Me.RCPName.HeaderText = "صاحب چك"
        Me.RCPName.Name = "RCPName"
        Me.RCPName.ReadOnly = True
        '
        'RCPID
        '
        Me.RCPID.HeaderText = "RCPID"
        Me.RCPID.Name = "RCPID"
        Me.RCPID.ReadOnly = True
        Me.RCPID.Visible = False
        '
        'RCAccountNo
        '
        Me.RCAccountNo.HeaderText = "شماره حساب"
        Me.RCAccountNo.Name = "RCAccountNo"
        Me.RCAccountNo.ReadOnly = True
        '
        'RCAccountOwner
        '
        Me.RCAccountOwner.HeaderText = "صاحب حساب"
        Me.RCAccountOwner.Name = "RCAccountOwner"
        Me.RCAccountOwner.ReadOnly = True
        '
        'RCDescription
        '
        Me.RCDescription.HeaderText = "توضيحات"
        Me.RCDescription.Name = "RCDescription"
        Me.RCDescription.ReadOnly = True
        '
        'RCID
        '
        Me.RCID.HeaderText = "سریال"
        Me.RCID.Name = "RCID"
        Me.RCID.ReadOnly = True
        '
        'RRState
        '
        Me.RRState.HeaderText = "RRState"
        Me.RRState.Name = "RRState"
        Me.RRState.ReadOnly = True
        Me.RRState.Visible = False
        '
        'tbpFurniture
        '
        Me.tbpFurniture.Controls.Add(Me.dgvFurniture)
        Me.tbpFurniture.Location = New System.Drawing.Point(4, 22)
        Me.tbpFurniture.Name = "tbpFurniture"
        Me.tbpFurniture.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpFurniture.Size = New System.Drawing.Size(875, 234)
        Me.tbpFurniture.TabIndex = 6
        Me.tbpFurniture.Text = "اموال"
        Me.tbpFurniture.UseVisualStyleBackColor = True
        '
        'dgvFurniture
        '
        Me.dgvFurniture.AllowUserToAddRows = False
        Me.dgvFurniture.AllowUserToDeleteRows = False
        Me.dgvFurniture.AllowUserToResizeRows = False
        Me.dgvFurniture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFurniture.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvFurniture.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFurniture.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FrRadifNo, Me.FrID, Me.FrName, Me.FrDescription, Me.FrAmount})
        Me.dgvFurniture.Location = New System.Drawing.Point(1, 0)
        Me.dgvFurniture.MultiSelect = False
        Me.dgvFurniture.Name = "dgvFurniture"
        Me.dgvFurniture.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgvFurniture.RowHeadersVisible = False
        Me.dgvFurniture.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFurniture.Size = New System.Drawing.Size(874, 232)
        Me.dgvFurniture.TabIndex = 0
        '
        'FrRadifNo
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FrRadifNo.DefaultCellStyle = DataGridViewCellStyle6
        Me.FrRadifNo.HeaderText = "ردیف"
        Me.FrRadifNo.Name = "FrRadifNo"
        Me.FrRadifNo.ReadOnly = True
        Me.FrRadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'FrID
        '
        Me.FrID.HeaderText = "سریال"
        Me.FrID.Name = "FrID"
        Me.FrID.ReadOnly = True
        '
        'FrName
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FrName.DefaultCellStyle = DataGridViewCellStyle7
        Me.FrName.HeaderText = "نام اموال"
        Me.FrName.Name = "FrName"
        Me.FrName.ReadOnly = True
        '
        'FrDescription
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FrDescription.DefaultCellStyle = DataGridViewCellStyle8
        Me.FrDescription.HeaderText = "توضیحات"
        Me.FrDescription.Name = "FrDescription"
        Me.FrDescription.ReadOnly = True
        '
        'FrAmount
        '
        Me.FrAmount.HeaderText = "مبلغ"
        Me.FrAmount.Name = "FrAmount"
        '
        'tbpMoney
        '
        Me.tbpMoney.Controls.Add(Me.dgvMoney)
        Me.tbpMoney.Location = New System.Drawing.Point(4, 22)
        Me.tbpMoney.Name = "tbpMoney"
        Me.tbpMoney.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMoney.Size = New System.Drawing.Size(875, 234)
        Me.tbpMoney.TabIndex = 7
        Me.tbpMoney.Text = "سرمایه اولیه"
        Me.tbpMoney.UseVisualStyleBackColor = True
        '
        'dgvMoney
        '
        Me.dgvMoney.AllowUserToAddRows = False
        Me.dgvMoney.AllowUserToDeleteRows = False
        Me.dgvMoney.AllowUserToResizeRows = False
        Me.dgvMoney.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMoney.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMoney.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMoney.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MRadifNo, Me.MPID, Me.MPName, Me.MAmount})
        Me.dgvMoney.Location = New System.Drawing.Point(1, 0)
        Me.dgvMoney.MultiSelect = False
        Me.dgvMoney.Name = "dgvMoney"
        Me.dgvMoney.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgvMoney.RowHeadersVisible = False
        Me.dgvMoney.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMoney.Size = New System.Drawing.Size(874, 232)
        Me.dgvMoney.TabIndex = 0
        '
        'MRadifNo
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MRadifNo.DefaultCellStyle = DataGridViewCellStyle9
        Me.MRadifNo.HeaderText = "ردیف"
        Me.MRadifNo.Name = "MRadifNo"
        Me.MRadifNo.ReadOnly = True
        Me.MRadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'MPID
        '
        Me.MPID.HeaderText = "کد"
        Me.MPID.Name = "MPID"
        Me.MPID.ReadOnly = True
        '
        'MPName
        '
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MPName.DefaultCellStyle = DataGridViewCellStyle10
        Me.MPName.HeaderText = "نام"
        Me.MPName.Name = "MPName"
        Me.MPName.ReadOnly = True
        '
        'MAmount
        '
        Me.MAmount.HeaderText = "سرمایه اولیه"
        Me.MAmount.Name = "MAmount"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.Label12)
        Me.pnlBottom.Controls.Add(Me.Label11)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.txtBes)
        Me.pnlBottom.Controls.Add(Me.txtBed)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 448)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(885, 34)
        Me.pnlBottom.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(174, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "جمع بدهیها:"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(798, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "جمع داراییها:"
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnOK.Location = New System.Drawing.Point(444, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(370, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtBes
        '
        Me.txtBes.BackColor = System.Drawing.SystemColors.Window
        Me.txtBes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtBes.ForeColor = System.Drawing.Color.Blue
        Me.txtBes.Location = New System.Drawing.Point(17, 6)
        Me.txtBes.Name = "txtBes"
        Me.txtBes.ReadOnly = True
        Me.txtBes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBes.Size = New System.Drawing.Size(151, 21)
        Me.txtBes.TabIndex = 5
        Me.txtBes.Text = "0"
        Me.txtBes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBed
        '
        Me.txtBed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBed.BackColor = System.Drawing.SystemColors.Window
        Me.txtBed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtBed.ForeColor = System.Drawing.Color.Blue
        Me.txtBed.Location = New System.Drawing.Point(641, 6)
        Me.txtBed.Name = "txtBed"
        Me.txtBed.ReadOnly = True
        Me.txtBed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBed.Size = New System.Drawing.Size(151, 21)
        Me.txtBed.TabIndex = 1
        Me.txtBed.Text = "0"
        Me.txtBed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMID
        '
        Me.txtMID.Location = New System.Drawing.Point(330, 382)
        Me.txtMID.Name = "txtMID"
        Me.txtMID.Size = New System.Drawing.Size(35, 21)
        Me.txtMID.TabIndex = 7
        Me.txtMID.Visible = False
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(288, 382)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(35, 21)
        Me.txtID.TabIndex = 8
        Me.txtID.Visible = False
        '
        'txtIVID
        '
        Me.txtIVID.Location = New System.Drawing.Point(330, 409)
        Me.txtIVID.Name = "txtIVID"
        Me.txtIVID.Size = New System.Drawing.Size(35, 21)
        Me.txtIVID.TabIndex = 5
        Me.txtIVID.Visible = False
        '
        'txtSanadID
        '
        Me.txtSanadID.Location = New System.Drawing.Point(288, 409)
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.Size = New System.Drawing.Size(35, 21)
        Me.txtSanadID.TabIndex = 6
        Me.txtSanadID.Visible = False
        '
        'gbxBed
        '
        Me.gbxBed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxBed.Controls.Add(Me.Label7)
        Me.gbxBed.Controls.Add(Me.Label5)
        Me.gbxBed.Controls.Add(Me.Label6)
        Me.gbxBed.Controls.Add(Me.Label4)
        Me.gbxBed.Controls.Add(Me.Label3)
        Me.gbxBed.Controls.Add(Me.Label2)
        Me.gbxBed.Controls.Add(Me.txtFurniture)
        Me.gbxBed.Controls.Add(Me.txtRCheque)
        Me.gbxBed.Controls.Add(Me.txtGood)
        Me.gbxBed.Controls.Add(Me.txtPBed)
        Me.gbxBed.Controls.Add(Me.txtBank)
        Me.gbxBed.Controls.Add(Me.txtCash)
        Me.gbxBed.Location = New System.Drawing.Point(625, 259)
        Me.gbxBed.Name = "gbxBed"
        Me.gbxBed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxBed.Size = New System.Drawing.Size(248, 184)
        Me.gbxBed.TabIndex = 1
        Me.gbxBed.TabStop = False
        Me.gbxBed.Text = "داراییها"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(186, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "ارزش اموال:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(167, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "چکهای دریافتی:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(170, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "موجودی کالاها:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(163, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "حساب بدهکاران:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(172, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "موجودی بانکها:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(158, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "موجودی صندوقها:"
        '
        'txtFurniture
        '
        Me.txtFurniture.BackColor = System.Drawing.SystemColors.Info
        Me.txtFurniture.ForeColor = System.Drawing.Color.Blue
        Me.txtFurniture.Location = New System.Drawing.Point(6, 155)
        Me.txtFurniture.Name = "txtFurniture"
        Me.txtFurniture.ReadOnly = True
        Me.txtFurniture.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFurniture.Size = New System.Drawing.Size(151, 21)
        Me.txtFurniture.TabIndex = 11
        Me.txtFurniture.Text = "0"
        Me.txtFurniture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRCheque
        '
        Me.txtRCheque.BackColor = System.Drawing.SystemColors.Info
        Me.txtRCheque.ForeColor = System.Drawing.Color.Blue
        Me.txtRCheque.Location = New System.Drawing.Point(6, 101)
        Me.txtRCheque.Name = "txtRCheque"
        Me.txtRCheque.ReadOnly = True
        Me.txtRCheque.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRCheque.Size = New System.Drawing.Size(151, 21)
        Me.txtRCheque.TabIndex = 7
        Me.txtRCheque.Text = "0"
        Me.txtRCheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGood
        '
        Me.txtGood.BackColor = System.Drawing.SystemColors.Info
        Me.txtGood.ForeColor = System.Drawing.Color.Blue
        Me.txtGood.Location = New System.Drawing.Point(6, 128)
        Me.txtGood.Name = "txtGood"
        Me.txtGood.ReadOnly = True
        Me.txtGood.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGood.Size = New System.Drawing.Size(151, 21)
        Me.txtGood.TabIndex = 9
        Me.txtGood.Text = "0"
        Me.txtGood.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPBed
        '
        Me.txtPBed.BackColor = System.Drawing.SystemColors.Info
        Me.txtPBed.ForeColor = System.Drawing.Color.Blue
        Me.txtPBed.Location = New System.Drawing.Point(6, 74)
        Me.txtPBed.Name = "txtPBed"
        Me.txtPBed.ReadOnly = True
        Me.txtPBed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPBed.Size = New System.Drawing.Size(151, 21)
        Me.txtPBed.TabIndex = 5
        Me.txtPBed.Text = "0"
        Me.txtPBed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBank
        '
        Me.txtBank.BackColor = System.Drawing.SystemColors.Info
        Me.txtBank.ForeColor = System.Drawing.Color.Blue
        Me.txtBank.Location = New System.Drawing.Point(6, 47)
        Me.txtBank.Name = "txtBank"
        Me.txtBank.ReadOnly = True
        Me.txtBank.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBank.Size = New System.Drawing.Size(151, 21)
        Me.txtBank.TabIndex = 3
        Me.txtBank.Text = "0"
        Me.txtBank.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCash
        '
        Me.txtCash.BackColor = System.Drawing.SystemColors.Info
        Me.txtCash.ForeColor = System.Drawing.Color.Blue
        Me.txtCash.Location = New System.Drawing.Point(6, 20)
        Me.txtCash.Name = "txtCash"
        Me.txtCash.ReadOnly = True
        Me.txtCash.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCash.Size = New System.Drawing.Size(151, 21)
        Me.txtCash.TabIndex = 1
        Me.txtCash.Text = "0"
        Me.txtCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbxBes
        '
        Me.gbxBes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxBes.Controls.Add(Me.txtPBes)
        Me.gbxBes.Controls.Add(Me.Label10)
        Me.gbxBes.Controls.Add(Me.txtMoney)
        Me.gbxBes.Controls.Add(Me.Label9)
        Me.gbxBes.Controls.Add(Me.txtPCheque)
        Me.gbxBes.Controls.Add(Me.Label8)
        Me.gbxBes.Location = New System.Drawing.Point(12, 259)
        Me.gbxBes.Name = "gbxBes"
        Me.gbxBes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxBes.Size = New System.Drawing.Size(248, 184)
        Me.gbxBes.TabIndex = 4
        Me.gbxBes.TabStop = False
        Me.gbxBes.Text = "بدهیها"
        '
        'txtPBes
        '
        Me.txtPBes.BackColor = System.Drawing.SystemColors.Info
        Me.txtPBes.ForeColor = System.Drawing.Color.Blue
        Me.txtPBes.Location = New System.Drawing.Point(5, 20)
        Me.txtPBes.Name = "txtPBes"
        Me.txtPBes.ReadOnly = True
        Me.txtPBes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPBes.Size = New System.Drawing.Size(151, 21)
        Me.txtPBes.TabIndex = 1
        Me.txtPBes.Text = "0"
        Me.txtPBes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(162, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label10.Size = New System.Drawing.Size(84, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "چکهای پرداختی:"
        '
        'txtMoney
        '
        Me.txtMoney.BackColor = System.Drawing.SystemColors.Info
        Me.txtMoney.ForeColor = System.Drawing.Color.Blue
        Me.txtMoney.Location = New System.Drawing.Point(5, 74)
        Me.txtMoney.Name = "txtMoney"
        Me.txtMoney.ReadOnly = True
        Me.txtMoney.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMoney.Size = New System.Drawing.Size(151, 21)
        Me.txtMoney.TabIndex = 5
        Me.txtMoney.Text = "0"
        Me.txtMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(177, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "سرمایه اولیه:"
        '
        'txtPCheque
        '
        Me.txtPCheque.BackColor = System.Drawing.SystemColors.Info
        Me.txtPCheque.ForeColor = System.Drawing.Color.Blue
        Me.txtPCheque.Location = New System.Drawing.Point(5, 47)
        Me.txtPCheque.Name = "txtPCheque"
        Me.txtPCheque.ReadOnly = True
        Me.txtPCheque.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPCheque.Size = New System.Drawing.Size(151, 21)
        Me.txtPCheque.TabIndex = 3
        Me.txtPCheque.Text = "0"
        Me.txtPCheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(157, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "حساب بستانکاران:"
        '
        'lblMandeh
        '
        Me.lblMandeh.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblMandeh.AutoSize = True
        Me.lblMandeh.BackColor = System.Drawing.Color.Transparent
        Me.lblMandeh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMandeh.ForeColor = System.Drawing.Color.Green
        Me.lblMandeh.Location = New System.Drawing.Point(426, 266)
        Me.lblMandeh.Name = "lblMandeh"
        Me.lblMandeh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMandeh.Size = New System.Drawing.Size(30, 13)
        Me.lblMandeh.TabIndex = 2
        Me.lblMandeh.Text = "مانده"
        '
        'txtMandeh
        '
        Me.txtMandeh.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtMandeh.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtMandeh.ForeColor = System.Drawing.Color.Green
        Me.txtMandeh.Location = New System.Drawing.Point(378, 282)
        Me.txtMandeh.Name = "txtMandeh"
        Me.txtMandeh.ReadOnly = True
        Me.txtMandeh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMandeh.Size = New System.Drawing.Size(127, 21)
        Me.txtMandeh.TabIndex = 3
        Me.txtMandeh.Text = "0"
        Me.txtMandeh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmFirstD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(885, 482)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.txtIVID)
        Me.Controls.Add(Me.txtSanadID)
        Me.Controls.Add(Me.txtMID)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.txtMandeh)
        Me.Controls.Add(Me.gbxBes)
        Me.Controls.Add(Me.gbxBed)
        Me.Controls.Add(Me.tbc)
        Me.Controls.Add(Me.lblMandeh)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(665, 39)
        Me.Name = "frmFirstD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Insert"
        Me.Text = "سند افتتاحيه"
        Me.tbc.ResumeLayout(False)
        Me.tbpGood.ResumeLayout(False)
        CType(Me.dgvGood, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpPersons.ResumeLayout(False)
        CType(Me.dgvPersons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpBank.ResumeLayout(False)
        CType(Me.dgvBank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpCash.ResumeLayout(False)
        CType(Me.dgvCash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpPCheque.ResumeLayout(False)
        Me.pnlPCheque.ResumeLayout(False)
        CType(Me.dgvPCheque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpRCheque.ResumeLayout(False)
        Me.pnlRCheque.ResumeLayout(False)
        CType(Me.dgvRCheque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpFurniture.ResumeLayout(False)
        CType(Me.dgvFurniture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpMoney.ResumeLayout(False)
        CType(Me.dgvMoney, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.gbxBed.ResumeLayout(False)
        Me.gbxBed.PerformLayout()
        Me.gbxBes.ResumeLayout(False)
        Me.gbxBes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
