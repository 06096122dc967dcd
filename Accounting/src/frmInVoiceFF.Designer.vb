Partial Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInVoiceFF))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTop = New ZalleNix.Utility.Controls.Panel()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.txtBedBes = New System.Windows.Forms.TextBox()
        Me.txtBedBesKol = New System.Windows.Forms.TextBox()
        Me.cboDriver = New System.Windows.Forms.ComboBox()
        Me.cboMtID = New System.Windows.Forms.ComboBox()
        Me.nudMtPercent = New System.Windows.Forms.NumericUpDown()
        Me.btnApplyFee = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.btnCode = New System.Windows.Forms.Button()
        Me.lblBedBesKol = New System.Windows.Forms.Label()
        Me.lblBedBes = New System.Windows.Forms.Label()
        Me.lblFee = New System.Windows.Forms.Label()
        Me.cboFee = New System.Windows.Forms.ComboBox()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.btnPInsert = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpecialCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GGName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ratio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BaseQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WBaseQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Oft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WOft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tedad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BaseFi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountedFi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WBaseFi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Discount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WDiscountedFi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GheymatKol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WFi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PtName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PtID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MtPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IVHID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FiMain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Currency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Currency_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsDataGridView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuUpdateRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBottom = New ZalleNix.Utility.Controls.Panel()
        Me.txt_raw_resp = New System.Windows.Forms.TextBox()
        Me.txtPrice2 = New System.Windows.Forms.TextBox()
        Me.chkPrice2 = New System.Windows.Forms.CheckBox()
        Me.lblForbtnPosTerminal = New System.Windows.Forms.Label()
        Me.lblForbtnCredit = New System.Windows.Forms.Label()
        Me.lblForbtnCash = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblPDetails = New System.Windows.Forms.Label()
        Me.lblWTax = New System.Windows.Forms.Label()
        Me.lblWDiscount = New System.Windows.Forms.Label()
        Me.btnBHIn = New System.Windows.Forms.Button()
        Me.gbxStatus = New System.Windows.Forms.GroupBox()
        Me.rdbTemporary = New System.Windows.Forms.RadioButton()
        Me.rdbPermanent = New System.Windows.Forms.RadioButton()
        Me.txtWTax = New System.Windows.Forms.TextBox()
        Me.txtWDiscount = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.rdbSelectedRows = New System.Windows.Forms.RadioButton()
        Me.rdbAllRows = New System.Windows.Forms.RadioButton()
        Me.chkPrint = New System.Windows.Forms.CheckBox()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.btnCredit = New System.Windows.Forms.Button()
        Me.btnPayment = New System.Windows.Forms.Button()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSerialNo = New System.Windows.Forms.TextBox()
        Me.txtSanadID = New System.Windows.Forms.TextBox()
        Me.txtIVID = New System.Windows.Forms.TextBox()
        Me.pnlCash = New System.Windows.Forms.Panel()
        Me.txtPureSum = New System.Windows.Forms.TextBox()
        Me.txtDiscountAmount = New System.Windows.Forms.TextBox()
        Me.lblDiscountAmount = New System.Windows.Forms.Label()
        Me.btnCash = New System.Windows.Forms.Button()
        Me.cboCName = New System.Windows.Forms.ComboBox()
        Me.lblCName = New System.Windows.Forms.Label()
        Me.chkBnf = New System.Windows.Forms.CheckBox()
        Me.pnlInsert = New ZalleNix.Utility.Controls.Panel()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.Chkcurrency = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnlProp1 = New System.Windows.Forms.Panel()
        Me.lblProp1 = New System.Windows.Forms.Label()
        Me.cboProp1 = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtSumTedad = New System.Windows.Forms.TextBox()
        Me.txtLastFee = New System.Windows.Forms.TextBox()
        Me.lblLastFee = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOft = New System.Windows.Forms.TextBox()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.chkTaxCalc = New System.Windows.Forms.CheckBox()
        Me.btnUpdateFi = New System.Windows.Forms.Button()
        Me.btnApplyDiscount = New System.Windows.Forms.Button()
        Me.txtDiscount = New System.Windows.Forms.TextBox()
        Me.cboGName = New System.Windows.Forms.ComboBox()
        Me.txtGCode = New System.Windows.Forms.TextBox()
        Me.btnQuantity = New System.Windows.Forms.Button()
        Me.btnGUpdate = New System.Windows.Forms.Button()
        Me.btnOut = New System.Windows.Forms.Button()
        Me.btnIn = New System.Windows.Forms.Button()
        Me.btnGInsert = New System.Windows.Forms.Button()
        Me.pnlProp5 = New System.Windows.Forms.Panel()
        Me.cboProp5 = New System.Windows.Forms.ComboBox()
        Me.lblProp5 = New System.Windows.Forms.Label()
        Me.pnlProp4 = New System.Windows.Forms.Panel()
        Me.cboProp4 = New System.Windows.Forms.ComboBox()
        Me.lblProp4 = New System.Windows.Forms.Label()
        Me.pnlProp6 = New System.Windows.Forms.Panel()
        Me.cboProp6 = New System.Windows.Forms.ComboBox()
        Me.lblProp6 = New System.Windows.Forms.Label()
        Me.pnlProp2 = New System.Windows.Forms.Panel()
        Me.cboProp2 = New System.Windows.Forms.ComboBox()
        Me.lblProp2 = New System.Windows.Forms.Label()
        Me.pnlProp3 = New System.Windows.Forms.Panel()
        Me.cboProp3 = New System.Windows.Forms.ComboBox()
        Me.lblProp3 = New System.Windows.Forms.Label()
        Me.pnlIBottom = New ZalleNix.Utility.Controls.Panel()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.chkSimilar = New System.Windows.Forms.CheckBox()
        Me.txtGSDescription = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInvNo = New System.Windows.Forms.TextBox()
        Me.lblInvNo = New System.Windows.Forms.Label()
        Me.lblFi = New System.Windows.Forms.Label()
        Me.lblOft = New System.Windows.Forms.Label()
        Me.txtTedad = New System.Windows.Forms.TextBox()
        Me.lblTedad = New System.Windows.Forms.Label()
        Me.cboSName = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblGName = New System.Windows.Forms.Label()
        Me.cboPtName = New System.Windows.Forms.ComboBox()
        Me.lblPtName = New System.Windows.Forms.Label()
        Me.cboDType = New System.Windows.Forms.ComboBox()
        Me.cboUnit = New System.Windows.Forms.ComboBox()
        Me.cboFi = New System.Windows.Forms.ComboBox()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkDiscount = New System.Windows.Forms.CheckBox()
        Me.lblSName = New System.Windows.Forms.Label()
        Me.txtIVHID = New System.Windows.Forms.TextBox()
        Me.txtOldProp1 = New System.Windows.Forms.TextBox()
        Me.txtOldProp4 = New System.Windows.Forms.TextBox()
        Me.txtOldSID = New System.Windows.Forms.TextBox()
        Me.txtOldProp5 = New System.Windows.Forms.TextBox()
        Me.txtOldProp2 = New System.Windows.Forms.TextBox()
        Me.txtOldProp6 = New System.Windows.Forms.TextBox()
        Me.txtOldProp3 = New System.Windows.Forms.TextBox()
        Me.mskOldIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.txtGGName = New System.Windows.Forms.TextBox()
        Me.txtGID = New System.Windows.Forms.TextBox()
        Me.mskExpireDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTop.SuspendLayout()
        CType(Me.nudMtPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsDataGridView.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.gbxStatus.SuspendLayout()
        Me.pnlCash.SuspendLayout()
        Me.pnlInsert.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProp1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlProp5.SuspendLayout()
        Me.pnlProp4.SuspendLayout()
        Me.pnlProp6.SuspendLayout()
        Me.pnlProp2.SuspendLayout()
        Me.pnlProp3.SuspendLayout()
        Me.pnlIBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.mskIDate)
        Me.pnlTop.Controls.Add(Me.txtBedBes)
        Me.pnlTop.Controls.Add(Me.txtBedBesKol)
        Me.pnlTop.Controls.Add(Me.cboDriver)
        Me.pnlTop.Controls.Add(Me.cboMtID)
        Me.pnlTop.Controls.Add(Me.nudMtPercent)
        Me.pnlTop.Controls.Add(Me.btnApplyFee)
        Me.pnlTop.Controls.Add(Me.Label8)
        Me.pnlTop.Controls.Add(Me.Label11)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.txtCode)
        Me.pnlTop.Controls.Add(Me.btnCode)
        Me.pnlTop.Controls.Add(Me.lblBedBesKol)
        Me.pnlTop.Controls.Add(Me.lblBedBes)
        Me.pnlTop.Controls.Add(Me.lblFee)
        Me.pnlTop.Controls.Add(Me.cboFee)
        Me.pnlTop.Controls.Add(Me.lblIDate)
        Me.pnlTop.Controls.Add(Me.lblPName)
        Me.pnlTop.Controls.Add(Me.cboPName)
        Me.pnlTop.Controls.Add(Me.txtDescription)
        Me.pnlTop.Controls.Add(Me.lblDescription)
        Me.pnlTop.Controls.Add(Me.lblCode)
        Me.pnlTop.Controls.Add(Me.btnPInsert)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.pnlTop.ForeColor = System.Drawing.Color.Black
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.ManagedPanel
        Me.pnlTop.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlTop.Size = New System.Drawing.Size(1262, 97)
        Me.pnlTop.TabIndex = 0
        Me.pnlTop.UsePaletteStyle = True
        '
        'mskIDate
        '
        Me.mskIDate.BackColor = System.Drawing.Color.AliceBlue
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.LightSkyBlue
        Me.mskIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskIDate.Day = 26
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.ForeColor = System.Drawing.Color.Black
        Me.mskIDate.Location = New System.Drawing.Point(506, 39)
        Me.mskIDate.Month = 2
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.PersianDate = "1399/02/26"
        Me.mskIDate.SelectedDate = "1399/02/26"
        Me.mskIDate.ShowLongDateString = True
        Me.mskIDate.Size = New System.Drawing.Size(217, 24)
        Me.mskIDate.TabIndex = 3
        Me.mskIDate.Year = 1399
        '
        'txtBedBes
        '
        Me.txtBedBes.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtBedBes.Location = New System.Drawing.Point(506, 8)
        Me.txtBedBes.Name = "txtBedBes"
        Me.txtBedBes.ReadOnly = True
        Me.txtBedBes.Size = New System.Drawing.Size(185, 24)
        Me.txtBedBes.TabIndex = 17
        Me.txtBedBes.TabStop = False
        Me.txtBedBes.Text = "0"
        Me.txtBedBes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBedBesKol
        '
        Me.txtBedBesKol.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtBedBesKol.Location = New System.Drawing.Point(12, 8)
        Me.txtBedBesKol.Name = "txtBedBesKol"
        Me.txtBedBesKol.ReadOnly = True
        Me.txtBedBesKol.Size = New System.Drawing.Size(167, 24)
        Me.txtBedBesKol.TabIndex = 17
        Me.txtBedBesKol.TabStop = False
        Me.txtBedBesKol.Text = "0"
        Me.txtBedBesKol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboDriver
        '
        Me.cboDriver.FormattingEnabled = True
        Me.cboDriver.Location = New System.Drawing.Point(273, 39)
        Me.cboDriver.Name = "cboDriver"
        Me.cboDriver.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboDriver.Size = New System.Drawing.Size(171, 24)
        Me.cboDriver.TabIndex = 7
        '
        'cboMtID
        '
        Me.cboMtID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMtID.Enabled = False
        Me.cboMtID.FormattingEnabled = True
        Me.cboMtID.Location = New System.Drawing.Point(273, 68)
        Me.cboMtID.Name = "cboMtID"
        Me.cboMtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboMtID.Size = New System.Drawing.Size(171, 24)
        Me.cboMtID.TabIndex = 4
        '
        'nudMtPercent
        '
        Me.nudMtPercent.DecimalPlaces = 2
        Me.nudMtPercent.Enabled = False
        Me.nudMtPercent.Location = New System.Drawing.Point(215, 68)
        Me.nudMtPercent.Maximum = New Decimal(New Integer() {-469762049, -590869294, 5421010, 0})
        Me.nudMtPercent.Name = "nudMtPercent"
        Me.nudMtPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudMtPercent.Size = New System.Drawing.Size(57, 24)
        Me.nudMtPercent.TabIndex = 5
        '
        'btnApplyFee
        '
        Me.btnApplyFee.BackColor = System.Drawing.Color.Transparent
        Me.btnApplyFee.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnApplyFee.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnApplyFee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplyFee.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnApplyFee.Location = New System.Drawing.Point(326, 8)
        Me.btnApplyFee.Name = "btnApplyFee"
        Me.btnApplyFee.Size = New System.Drawing.Size(26, 24)
        Me.btnApplyFee.TabIndex = 0
        Me.btnApplyFee.TabStop = False
        Me.btnApplyFee.Text = "√"
        Me.ToolTip1.SetToolTip(Me.btnApplyFee, "اعمال فی فروش بر روي كليه رديفهاي فاكتور")
        Me.btnApplyFee.UseVisualStyleBackColor = False
        Me.btnApplyFee.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label8.Location = New System.Drawing.Point(159, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "درصد| ريال"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label11.Location = New System.Drawing.Point(446, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(34, 14)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "راننده"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(446, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(42, 14)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "بازاریاب"
        '
        'txtCode
        '
        Me.txtCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCode.Location = New System.Drawing.Point(795, 38)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(392, 24)
        Me.txtCode.TabIndex = 2
        '
        'btnCode
        '
        Me.btnCode.BackColor = System.Drawing.Color.Transparent
        Me.btnCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCode.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCode.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnCode.Location = New System.Drawing.Point(768, 38)
        Me.btnCode.Name = "btnCode"
        Me.btnCode.Size = New System.Drawing.Size(26, 24)
        Me.btnCode.TabIndex = 11
        Me.btnCode.TabStop = False
        Me.btnCode.Text = "√"
        Me.ToolTip1.SetToolTip(Me.btnCode, "شماره فاکتور جدید")
        Me.btnCode.UseVisualStyleBackColor = False
        '
        'lblBedBesKol
        '
        Me.lblBedBesKol.AutoSize = True
        Me.lblBedBesKol.BackColor = System.Drawing.Color.Transparent
        Me.lblBedBesKol.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblBedBesKol.Location = New System.Drawing.Point(181, 6)
        Me.lblBedBesKol.Name = "lblBedBesKol"
        Me.lblBedBesKol.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBedBesKol.Size = New System.Drawing.Size(121, 28)
        Me.lblBedBesKol.TabIndex = 3
        Me.lblBedBesKol.Text = "        بدهی کل" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "[با احتساب این فاکتور]"
        '
        'lblBedBes
        '
        Me.lblBedBes.AutoSize = True
        Me.lblBedBes.BackColor = System.Drawing.Color.Transparent
        Me.lblBedBes.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblBedBes.Location = New System.Drawing.Point(696, 13)
        Me.lblBedBes.Name = "lblBedBes"
        Me.lblBedBes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBedBes.Size = New System.Drawing.Size(37, 14)
        Me.lblBedBes.TabIndex = 3
        Me.lblBedBes.Text = "بدهی"
        '
        'lblFee
        '
        Me.lblFee.AutoSize = True
        Me.lblFee.BackColor = System.Drawing.Color.Transparent
        Me.lblFee.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblFee.Location = New System.Drawing.Point(444, 13)
        Me.lblFee.Name = "lblFee"
        Me.lblFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFee.Size = New System.Drawing.Size(58, 14)
        Me.lblFee.TabIndex = 3
        Me.lblFee.Text = "في فروش"
        Me.lblFee.Visible = False
        '
        'cboFee
        '
        Me.cboFee.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFee.FormattingEnabled = True
        Me.cboFee.Items.AddRange(New Object() {"في فروش1", "في فروش2", "في فروش3", "في فروش4", "في فروش5"})
        Me.cboFee.Location = New System.Drawing.Point(353, 8)
        Me.cboFee.Name = "cboFee"
        Me.cboFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboFee.Size = New System.Drawing.Size(91, 24)
        Me.cboFee.TabIndex = 1
        Me.cboFee.Visible = False
        '
        'lblIDate
        '
        Me.lblIDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIDate.AutoSize = True
        Me.lblIDate.BackColor = System.Drawing.Color.Transparent
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblIDate.Location = New System.Drawing.Point(724, 43)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblIDate.Size = New System.Drawing.Size(29, 14)
        Me.lblIDate.TabIndex = 5
        Me.lblIDate.Text = "تاریخ"
        '
        'lblPName
        '
        Me.lblPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPName.AutoSize = True
        Me.lblPName.BackColor = System.Drawing.Color.Transparent
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblPName.Location = New System.Drawing.Point(1190, 13)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(41, 14)
        Me.lblPName.TabIndex = 0
        Me.lblPName.Text = "شخص"
        '
        'cboPName
        '
        Me.cboPName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(767, 8)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPName.Size = New System.Drawing.Size(420, 24)
        Me.cboPName.TabIndex = 0
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(506, 68)
        Me.txtDescription.MaxLength = 1000
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(681, 24)
        Me.txtDescription.TabIndex = 6
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.AutoSize = True
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblDescription.Location = New System.Drawing.Point(1190, 73)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(50, 14)
        Me.lblDescription.TabIndex = 9
        Me.lblDescription.Text = "توضیحات"
        '
        'lblCode
        '
        Me.lblCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCode.AutoSize = True
        Me.lblCode.BackColor = System.Drawing.Color.Transparent
        Me.lblCode.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblCode.Location = New System.Drawing.Point(1190, 43)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCode.Size = New System.Drawing.Size(58, 14)
        Me.lblCode.TabIndex = 7
        Me.lblCode.Text = "ش. فاکتور"
        '
        'btnPInsert
        '
        Me.btnPInsert.BackColor = System.Drawing.Color.Transparent
        Me.btnPInsert.BackgroundImage = CType(resources.GetObject("btnPInsert.BackgroundImage"), System.Drawing.Image)
        Me.btnPInsert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPInsert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPInsert.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPInsert.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPInsert.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.btnPInsert.Location = New System.Drawing.Point(736, 8)
        Me.btnPInsert.Name = "btnPInsert"
        Me.btnPInsert.Size = New System.Drawing.Size(31, 24)
        Me.btnPInsert.TabIndex = 1
        Me.btnPInsert.TabStop = False
        Me.btnPInsert.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnPInsert, "Insert")
        Me.btnPInsert.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(131, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(74, 14)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "وضعيت فاكتور"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Code, Me.SpecialCode, Me.GName, Me.GID, Me.GGName, Me.Ratio, Me.BaseQuantity, Me.WBaseQuantity, Me.Oft, Me.WOft, Me.Quantity, Me.Tedad, Me.WQuantity, Me.RUnit, Me.WUnit, Me.BaseFi, Me.DiscountedFi, Me.Fi, Me.WBaseFi, Me.Discount, Me.WDiscount, Me.WDiscountedFi, Me.GheymatKol, Me.Tax, Me.WFi, Me.Fee, Me.SName, Me.SID, Me.PtName, Me.PtID, Me.Prop1, Me.Prop2, Me.Prop3, Me.Prop4, Me.Prop5, Me.Prop6, Me.MtPercent, Me.Description, Me.Amount, Me.IVHID, Me.RState, Me.FiMain, Me.Currency, Me.Currency_id})
        Me.dgv.ContextMenuStrip = Me.cmsDataGridView
        Me.dgv.Location = New System.Drawing.Point(2, 281)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(1258, 268)
        Me.dgv.TabIndex = 3
        Me.dgv.Tag = """"""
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
        Me.Code.HeaderText = "كد کالا"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = True
        '
        'SpecialCode
        '
        Me.SpecialCode.HeaderText = "کد ویژه"
        Me.SpecialCode.Name = "SpecialCode"
        Me.SpecialCode.ReadOnly = True
        '
        'GName
        '
        Me.GName.HeaderText = "نام کالا"
        Me.GName.Name = "GName"
        Me.GName.ReadOnly = True
        Me.GName.Width = 70
        '
        'GID
        '
        Me.GID.HeaderText = "GID"
        Me.GID.Name = "GID"
        Me.GID.ReadOnly = True
        Me.GID.Visible = False
        '
        'GGName
        '
        Me.GGName.HeaderText = "گروه کالا"
        Me.GGName.Name = "GGName"
        Me.GGName.ReadOnly = True
        '
        'Ratio
        '
        Me.Ratio.HeaderText = "Ratio"
        Me.Ratio.Name = "Ratio"
        Me.Ratio.ReadOnly = True
        Me.Ratio.Visible = False
        '
        'BaseQuantity
        '
        Me.BaseQuantity.HeaderText = "BaseQuantity"
        Me.BaseQuantity.Name = "BaseQuantity"
        Me.BaseQuantity.ReadOnly = True
        Me.BaseQuantity.Visible = False
        '
        'WBaseQuantity
        '
        Me.WBaseQuantity.HeaderText = "مقدار پایه"
        Me.WBaseQuantity.Name = "WBaseQuantity"
        Me.WBaseQuantity.ReadOnly = True
        Me.WBaseQuantity.Visible = False
        '
        'Oft
        '
        Me.Oft.HeaderText = "Oft"
        Me.Oft.Name = "Oft"
        Me.Oft.ReadOnly = True
        Me.Oft.Visible = False
        '
        'WOft
        '
        Me.WOft.HeaderText = "افت"
        Me.WOft.Name = "WOft"
        Me.WOft.ReadOnly = True
        Me.WOft.Visible = False
        '
        'Quantity
        '
        Me.Quantity.HeaderText = "Quantity"
        Me.Quantity.Name = "Quantity"
        Me.Quantity.ReadOnly = True
        Me.Quantity.Visible = False
        '
        'Tedad
        '
        DataGridViewCellStyle11.Format = "###,0.####"
        Me.Tedad.DefaultCellStyle = DataGridViewCellStyle11
        Me.Tedad.HeaderText = "تعداد"
        Me.Tedad.Name = "Tedad"
        Me.Tedad.ReadOnly = True
        '
        'WQuantity
        '
        Me.WQuantity.HeaderText = "مقدار - نوع"
        Me.WQuantity.Name = "WQuantity"
        Me.WQuantity.ReadOnly = True
        '
        'RUnit
        '
        Me.RUnit.HeaderText = "واحد"
        Me.RUnit.Name = "RUnit"
        Me.RUnit.ReadOnly = True
        Me.RUnit.Width = 70
        '
        'WUnit
        '
        Me.WUnit.HeaderText = "WUnit"
        Me.WUnit.Name = "WUnit"
        Me.WUnit.ReadOnly = True
        Me.WUnit.Visible = False
        '
        'BaseFi
        '
        Me.BaseFi.HeaderText = "BaseFi"
        Me.BaseFi.Name = "BaseFi"
        Me.BaseFi.ReadOnly = True
        Me.BaseFi.Visible = False
        '
        'DiscountedFi
        '
        Me.DiscountedFi.HeaderText = "DiscountedFi"
        Me.DiscountedFi.Name = "DiscountedFi"
        Me.DiscountedFi.ReadOnly = True
        Me.DiscountedFi.Visible = False
        '
        'Fi
        '
        Me.Fi.HeaderText = "Fi"
        Me.Fi.Name = "Fi"
        Me.Fi.ReadOnly = True
        Me.Fi.Visible = False
        Me.Fi.Width = 120
        '
        'WBaseFi
        '
        Me.WBaseFi.HeaderText = "قيمت پایه"
        Me.WBaseFi.Name = "WBaseFi"
        Me.WBaseFi.ReadOnly = True
        Me.WBaseFi.Width = 120
        '
        'Discount
        '
        Me.Discount.HeaderText = "Discount"
        Me.Discount.Name = "Discount"
        Me.Discount.ReadOnly = True
        Me.Discount.Visible = False
        '
        'WDiscount
        '
        Me.WDiscount.HeaderText = "میزان تخفيف"
        Me.WDiscount.Name = "WDiscount"
        Me.WDiscount.ReadOnly = True
        Me.WDiscount.Visible = False
        '
        'WDiscountedFi
        '
        Me.WDiscountedFi.HeaderText = "قیمت با تخفیف"
        Me.WDiscountedFi.Name = "WDiscountedFi"
        Me.WDiscountedFi.ReadOnly = True
        Me.WDiscountedFi.Visible = False
        '
        'GheymatKol
        '
        DataGridViewCellStyle12.Format = "###,0.##"
        Me.GheymatKol.DefaultCellStyle = DataGridViewCellStyle12
        Me.GheymatKol.HeaderText = "قیمت کل"
        Me.GheymatKol.Name = "GheymatKol"
        Me.GheymatKol.ReadOnly = True
        '
        'Tax
        '
        DataGridViewCellStyle13.Format = "###,0.##"
        Me.Tax.DefaultCellStyle = DataGridViewCellStyle13
        Me.Tax.HeaderText = "میزان مالیات"
        Me.Tax.Name = "Tax"
        Me.Tax.ReadOnly = True
        '
        'WFi
        '
        Me.WFi.HeaderText = "قیمت نهایی"
        Me.WFi.Name = "WFi"
        Me.WFi.ReadOnly = True
        '
        'Fee
        '
        Me.Fee.HeaderText = "سطح فی فروش"
        Me.Fee.Name = "Fee"
        Me.Fee.ReadOnly = True
        '
        'SName
        '
        Me.SName.HeaderText = "انبار"
        Me.SName.Name = "SName"
        Me.SName.ReadOnly = True
        Me.SName.Width = 50
        '
        'SID
        '
        Me.SID.HeaderText = "SID"
        Me.SID.Name = "SID"
        Me.SID.ReadOnly = True
        Me.SID.Visible = False
        '
        'PtName
        '
        Me.PtName.HeaderText = "بخش"
        Me.PtName.Name = "PtName"
        Me.PtName.ReadOnly = True
        Me.PtName.Width = 50
        '
        'PtID
        '
        Me.PtID.HeaderText = "PtID"
        Me.PtID.Name = "PtID"
        Me.PtID.ReadOnly = True
        Me.PtID.Visible = False
        '
        'Prop1
        '
        Me.Prop1.HeaderText = "Prop1"
        Me.Prop1.Name = "Prop1"
        Me.Prop1.ReadOnly = True
        Me.Prop1.Visible = False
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
        'MtPercent
        '
        Me.MtPercent.HeaderText = "درصد بازاریابی"
        Me.MtPercent.Name = "MtPercent"
        Me.MtPercent.ReadOnly = True
        '
        'Description
        '
        Me.Description.HeaderText = "توضيحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'Amount
        '
        DataGridViewCellStyle14.Format = "###,0.####"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle14
        Me.Amount.HeaderText = "مبلغ کل"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        '
        'IVHID
        '
        Me.IVHID.HeaderText = "IVHID"
        Me.IVHID.Name = "IVHID"
        Me.IVHID.ReadOnly = True
        Me.IVHID.Visible = False
        '
        'RState
        '
        Me.RState.HeaderText = "RState"
        Me.RState.Name = "RState"
        Me.RState.ReadOnly = True
        Me.RState.Visible = False
        '
        'FiMain
        '
        DataGridViewCellStyle15.Format = "###,0.####"
        Me.FiMain.DefaultCellStyle = DataGridViewCellStyle15
        Me.FiMain.HeaderText = "قیمت اصلی"
        Me.FiMain.Name = "FiMain"
        Me.FiMain.ReadOnly = True
        '
        'Currency
        '
        DataGridViewCellStyle16.Format = "###,0.####"
        Me.Currency.DefaultCellStyle = DataGridViewCellStyle16
        Me.Currency.HeaderText = "نرخ ارز"
        Me.Currency.Name = "Currency"
        Me.Currency.ReadOnly = True
        '
        'Currency_id
        '
        Me.Currency_id.HeaderText = "Currency_id"
        Me.Currency_id.Name = "Currency_id"
        Me.Currency_id.ReadOnly = True
        Me.Currency_id.Visible = False
        '
        'cmsDataGridView
        '
        Me.cmsDataGridView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUpdateRow, Me.mnuRemoveRow})
        Me.cmsDataGridView.Name = "cmsDataGridView"
        Me.cmsDataGridView.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmsDataGridView.Size = New System.Drawing.Size(154, 48)
        '
        'mnuUpdateRow
        '
        Me.mnuUpdateRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUpdateRow.Name = "mnuUpdateRow"
        Me.mnuUpdateRow.ShortcutKeyDisplayString = ""
        Me.mnuUpdateRow.Size = New System.Drawing.Size(153, 22)
        Me.mnuUpdateRow.Text = "اصلاح كالا"
        '
        'mnuRemoveRow
        '
        Me.mnuRemoveRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRemoveRow.ForeColor = System.Drawing.Color.Red
        Me.mnuRemoveRow.Name = "mnuRemoveRow"
        Me.mnuRemoveRow.ShortcutKeyDisplayString = "Delete"
        Me.mnuRemoveRow.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuRemoveRow.Size = New System.Drawing.Size(153, 22)
        Me.mnuRemoveRow.Text = "حذف كالا"
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.Transparent
        Me.pnlBottom.Controls.Add(Me.txt_raw_resp)
        Me.pnlBottom.Controls.Add(Me.txtPrice2)
        Me.pnlBottom.Controls.Add(Me.chkPrice2)
        Me.pnlBottom.Controls.Add(Me.lblForbtnPosTerminal)
        Me.pnlBottom.Controls.Add(Me.lblForbtnCredit)
        Me.pnlBottom.Controls.Add(Me.lblForbtnCash)
        Me.pnlBottom.Controls.Add(Me.Label10)
        Me.pnlBottom.Controls.Add(Me.lblPDetails)
        Me.pnlBottom.Controls.Add(Me.lblWTax)
        Me.pnlBottom.Controls.Add(Me.lblWDiscount)
        Me.pnlBottom.Controls.Add(Me.btnBHIn)
        Me.pnlBottom.Controls.Add(Me.gbxStatus)
        Me.pnlBottom.Controls.Add(Me.txtWTax)
        Me.pnlBottom.Controls.Add(Me.txtWDiscount)
        Me.pnlBottom.Controls.Add(Me.lblTotal)
        Me.pnlBottom.Controls.Add(Me.rdbSelectedRows)
        Me.pnlBottom.Controls.Add(Me.rdbAllRows)
        Me.pnlBottom.Controls.Add(Me.chkPrint)
        Me.pnlBottom.Controls.Add(Me.lblSum)
        Me.pnlBottom.Controls.Add(Me.btnCredit)
        Me.pnlBottom.Controls.Add(Me.btnPayment)
        Me.pnlBottom.Controls.Add(Me.txtTotal)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.Label1)
        Me.pnlBottom.Controls.Add(Me.txtSerialNo)
        Me.pnlBottom.Controls.Add(Me.txtSanadID)
        Me.pnlBottom.Controls.Add(Me.txtIVID)
        Me.pnlBottom.Controls.Add(Me.pnlCash)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.pnlBottom.ForeColor = System.Drawing.Color.Black
        Me.pnlBottom.Location = New System.Drawing.Point(0, 547)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.ManagedPanel
        Me.pnlBottom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlBottom.Size = New System.Drawing.Size(1262, 107)
        Me.pnlBottom.TabIndex = 3
        Me.pnlBottom.Tag = "1"
        Me.pnlBottom.UsePaletteStyle = True
        '
        'txt_raw_resp
        '
        Me.txt_raw_resp.Location = New System.Drawing.Point(859, 62)
        Me.txt_raw_resp.Name = "txt_raw_resp"
        Me.txt_raw_resp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_raw_resp.Size = New System.Drawing.Size(52, 22)
        Me.txt_raw_resp.TabIndex = 23
        Me.txt_raw_resp.Visible = False
        '
        'txtPrice2
        '
        Me.txtPrice2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtPrice2.Location = New System.Drawing.Point(720, 10)
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.ReadOnly = True
        Me.txtPrice2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPrice2.Size = New System.Drawing.Size(168, 22)
        Me.txtPrice2.TabIndex = 22
        Me.txtPrice2.TabStop = False
        Me.txtPrice2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPrice2.Visible = False
        '
        'chkPrice2
        '
        Me.chkPrice2.AutoSize = True
        Me.chkPrice2.BackColor = System.Drawing.Color.Transparent
        Me.chkPrice2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrice2.Location = New System.Drawing.Point(894, 12)
        Me.chkPrice2.Name = "chkPrice2"
        Me.chkPrice2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPrice2.Size = New System.Drawing.Size(75, 18)
        Me.chkPrice2.TabIndex = 21
        Me.chkPrice2.Text = "قیمت دوم"
        Me.chkPrice2.UseVisualStyleBackColor = False
        Me.chkPrice2.Visible = False
        '
        'lblForbtnPosTerminal
        '
        Me.lblForbtnPosTerminal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblForbtnPosTerminal.AutoSize = True
        Me.lblForbtnPosTerminal.ForeColor = System.Drawing.Color.Maroon
        Me.lblForbtnPosTerminal.Location = New System.Drawing.Point(152, 37)
        Me.lblForbtnPosTerminal.Name = "lblForbtnPosTerminal"
        Me.lblForbtnPosTerminal.Size = New System.Drawing.Size(72, 14)
        Me.lblForbtnPosTerminal.TabIndex = 20
        Me.lblForbtnPosTerminal.Text = "کارتخوان F11"
        '
        'lblForbtnCredit
        '
        Me.lblForbtnCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblForbtnCredit.AutoSize = True
        Me.lblForbtnCredit.ForeColor = System.Drawing.Color.Maroon
        Me.lblForbtnCredit.Location = New System.Drawing.Point(232, 37)
        Me.lblForbtnCredit.Name = "lblForbtnCredit"
        Me.lblForbtnCredit.Size = New System.Drawing.Size(60, 14)
        Me.lblForbtnCredit.TabIndex = 20
        Me.lblForbtnCredit.Text = "اعتباری F9"
        '
        'lblForbtnCash
        '
        Me.lblForbtnCash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblForbtnCash.AutoSize = True
        Me.lblForbtnCash.ForeColor = System.Drawing.Color.Maroon
        Me.lblForbtnCash.Location = New System.Drawing.Point(309, 37)
        Me.lblForbtnCash.Name = "lblForbtnCash"
        Me.lblForbtnCash.Size = New System.Drawing.Size(50, 14)
        Me.lblForbtnCash.TabIndex = 20
        Me.lblForbtnCash.Text = "نقدی F8"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(652, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label10.Size = New System.Drawing.Size(101, 26)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "F2 : اصلاح شخص"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPDetails
        '
        Me.lblPDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPDetails.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblPDetails.Location = New System.Drawing.Point(652, 76)
        Me.lblPDetails.Name = "lblPDetails"
        Me.lblPDetails.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPDetails.Size = New System.Drawing.Size(101, 26)
        Me.lblPDetails.TabIndex = 19
        Me.lblPDetails.Text = "F6 : دفتر تفصیلی"
        Me.lblPDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWTax
        '
        Me.lblWTax.AutoSize = True
        Me.lblWTax.BackColor = System.Drawing.Color.Transparent
        Me.lblWTax.Location = New System.Drawing.Point(329, 13)
        Me.lblWTax.Name = "lblWTax"
        Me.lblWTax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblWTax.Size = New System.Drawing.Size(64, 14)
        Me.lblWTax.TabIndex = 17
        Me.lblWTax.Text = "جمع مالیات"
        '
        'lblWDiscount
        '
        Me.lblWDiscount.AutoSize = True
        Me.lblWDiscount.BackColor = System.Drawing.Color.Transparent
        Me.lblWDiscount.Location = New System.Drawing.Point(640, 13)
        Me.lblWDiscount.Name = "lblWDiscount"
        Me.lblWDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblWDiscount.Size = New System.Drawing.Size(74, 14)
        Me.lblWDiscount.TabIndex = 17
        Me.lblWDiscount.Text = "جمع تخفیفات"
        Me.lblWDiscount.Visible = False
        '
        'btnBHIn
        '
        Me.btnBHIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBHIn.BackgroundImage = My.Resources.Resources._195_48
        Me.btnBHIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBHIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBHIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBHIn.Location = New System.Drawing.Point(156, 53)
        Me.btnBHIn.Name = "btnBHIn"
        Me.btnBHIn.Size = New System.Drawing.Size(67, 49)
        Me.btnBHIn.TabIndex = 13
        Me.btnBHIn.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.btnBHIn, "کارتخوان F11")
        Me.btnBHIn.UseVisualStyleBackColor = False
        '
        'gbxStatus
        '
        Me.gbxStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxStatus.BackColor = System.Drawing.Color.Transparent
        Me.gbxStatus.Controls.Add(Me.Label9)
        Me.gbxStatus.Controls.Add(Me.rdbTemporary)
        Me.gbxStatus.Controls.Add(Me.rdbPermanent)
        Me.gbxStatus.Location = New System.Drawing.Point(1027, -2)
        Me.gbxStatus.Name = "gbxStatus"
        Me.gbxStatus.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxStatus.Size = New System.Drawing.Size(207, 39)
        Me.gbxStatus.TabIndex = 0
        Me.gbxStatus.TabStop = False
        '
        'rdbTemporary
        '
        Me.rdbTemporary.AutoSize = True
        Me.rdbTemporary.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbTemporary.Location = New System.Drawing.Point(3, 13)
        Me.rdbTemporary.Name = "rdbTemporary"
        Me.rdbTemporary.Size = New System.Drawing.Size(52, 18)
        Me.rdbTemporary.TabIndex = 0
        Me.rdbTemporary.Text = "موقت"
        Me.rdbTemporary.UseVisualStyleBackColor = True
        '
        'rdbPermanent
        '
        Me.rdbPermanent.AutoSize = True
        Me.rdbPermanent.Checked = True
        Me.rdbPermanent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbPermanent.Location = New System.Drawing.Point(65, 13)
        Me.rdbPermanent.Name = "rdbPermanent"
        Me.rdbPermanent.Size = New System.Drawing.Size(56, 18)
        Me.rdbPermanent.TabIndex = 1
        Me.rdbPermanent.TabStop = True
        Me.rdbPermanent.Text = "قطعي"
        Me.rdbPermanent.UseVisualStyleBackColor = True
        '
        'txtWTax
        '
        Me.txtWTax.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtWTax.Location = New System.Drawing.Point(231, 9)
        Me.txtWTax.Name = "txtWTax"
        Me.txtWTax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtWTax.Size = New System.Drawing.Size(95, 22)
        Me.txtWTax.TabIndex = 2
        Me.txtWTax.Text = "0"
        Me.txtWTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWDiscount
        '
        Me.txtWDiscount.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtWDiscount.Location = New System.Drawing.Point(524, 9)
        Me.txtWDiscount.Name = "txtWDiscount"
        Me.txtWDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtWDiscount.Size = New System.Drawing.Size(111, 22)
        Me.txtWDiscount.TabIndex = 2
        Me.txtWDiscount.Text = "0"
        Me.txtWDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWDiscount.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Location = New System.Drawing.Point(469, 13)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTotal.Size = New System.Drawing.Size(51, 14)
        Me.lblTotal.TabIndex = 1
        Me.lblTotal.Text = "تعداد کل"
        '
        'rdbSelectedRows
        '
        Me.rdbSelectedRows.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbSelectedRows.AutoSize = True
        Me.rdbSelectedRows.BackColor = System.Drawing.Color.Transparent
        Me.rdbSelectedRows.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbSelectedRows.Enabled = False
        Me.rdbSelectedRows.Location = New System.Drawing.Point(1083, 85)
        Me.rdbSelectedRows.Name = "rdbSelectedRows"
        Me.rdbSelectedRows.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbSelectedRows.Size = New System.Drawing.Size(130, 18)
        Me.rdbSelectedRows.TabIndex = 8
        Me.rdbSelectedRows.Text = "رديفهاي انتخاب شده"
        Me.rdbSelectedRows.UseVisualStyleBackColor = False
        Me.rdbSelectedRows.Visible = False
        '
        'rdbAllRows
        '
        Me.rdbAllRows.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbAllRows.AutoSize = True
        Me.rdbAllRows.BackColor = System.Drawing.Color.Transparent
        Me.rdbAllRows.Checked = True
        Me.rdbAllRows.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbAllRows.Enabled = False
        Me.rdbAllRows.Location = New System.Drawing.Point(1122, 62)
        Me.rdbAllRows.Name = "rdbAllRows"
        Me.rdbAllRows.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbAllRows.Size = New System.Drawing.Size(91, 18)
        Me.rdbAllRows.TabIndex = 7
        Me.rdbAllRows.TabStop = True
        Me.rdbAllRows.Text = "همه ردیف ها"
        Me.rdbAllRows.UseVisualStyleBackColor = False
        Me.rdbAllRows.Visible = False
        '
        'chkPrint
        '
        Me.chkPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPrint.AutoSize = True
        Me.chkPrint.BackColor = System.Drawing.Color.Transparent
        Me.chkPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrint.Location = New System.Drawing.Point(1168, 40)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPrint.Size = New System.Drawing.Size(80, 18)
        Me.chkPrint.TabIndex = 6
        Me.chkPrint.Text = "چاپ فاکتور"
        Me.chkPrint.UseVisualStyleBackColor = False
        '
        'lblSum
        '
        Me.lblSum.AutoSize = True
        Me.lblSum.BackColor = System.Drawing.Color.Transparent
        Me.lblSum.Location = New System.Drawing.Point(181, 13)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSum.Size = New System.Drawing.Size(48, 14)
        Me.lblSum.TabIndex = 4
        Me.lblSum.Text = "جمع کل"
        '
        'btnCredit
        '
        Me.btnCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCredit.BackgroundImage = My.Resources.Resources._34_48
        Me.btnCredit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCredit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCredit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCredit.Location = New System.Drawing.Point(229, 53)
        Me.btnCredit.Name = "btnCredit"
        Me.btnCredit.Size = New System.Drawing.Size(67, 49)
        Me.btnCredit.TabIndex = 12
        Me.btnCredit.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.btnCredit, "اعتباری F9")
        Me.btnCredit.UseVisualStyleBackColor = False
        '
        'btnPayment
        '
        Me.btnPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPayment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPayment.Location = New System.Drawing.Point(83, 53)
        Me.btnPayment.Name = "btnPayment"
        Me.btnPayment.Size = New System.Drawing.Size(67, 49)
        Me.btnPayment.TabIndex = 14
        Me.btnPayment.Text = "پیشرفته" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F12"
        Me.ToolTip1.SetToolTip(Me.btnPayment, "پیشرفته F12")
        Me.btnPayment.UseVisualStyleBackColor = True
        '
        'txtTotal
        '
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTotal.Location = New System.Drawing.Point(409, 9)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(57, 22)
        Me.txtTotal.TabIndex = 3
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSum
        '
        Me.txtSum.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtSum.Location = New System.Drawing.Point(11, 9)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = True
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSum.Size = New System.Drawing.Size(168, 22)
        Me.txtSum.TabIndex = 5
        Me.txtSum.TabStop = False
        Me.txtSum.Text = "0"
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(10, 53)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(67, 49)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1180, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(87, 14)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "سریال چک پول:"
        Me.Label1.Visible = False
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtSerialNo.BackColor = System.Drawing.Color.White
        Me.txtSerialNo.Location = New System.Drawing.Point(1033, 109)
        Me.txtSerialNo.MaxLength = 30
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSerialNo.Size = New System.Drawing.Size(141, 22)
        Me.txtSerialNo.TabIndex = 9
        Me.txtSerialNo.Visible = False
        '
        'txtSanadID
        '
        Me.txtSanadID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtSanadID.Location = New System.Drawing.Point(629, 111)
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.ReadOnly = True
        Me.txtSanadID.Size = New System.Drawing.Size(36, 22)
        Me.txtSanadID.TabIndex = 8
        Me.txtSanadID.Text = "0"
        Me.txtSanadID.Visible = False
        '
        'txtIVID
        '
        Me.txtIVID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtIVID.Location = New System.Drawing.Point(671, 111)
        Me.txtIVID.Name = "txtIVID"
        Me.txtIVID.ReadOnly = True
        Me.txtIVID.Size = New System.Drawing.Size(36, 22)
        Me.txtIVID.TabIndex = 9
        Me.txtIVID.Text = "0"
        Me.txtIVID.Visible = False
        '
        'pnlCash
        '
        Me.pnlCash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlCash.Controls.Add(Me.txtPureSum)
        Me.pnlCash.Controls.Add(Me.txtDiscountAmount)
        Me.pnlCash.Controls.Add(Me.lblDiscountAmount)
        Me.pnlCash.Controls.Add(Me.btnCash)
        Me.pnlCash.Controls.Add(Me.cboCName)
        Me.pnlCash.Controls.Add(Me.lblCName)
        Me.pnlCash.Location = New System.Drawing.Point(297, 47)
        Me.pnlCash.Name = "pnlCash"
        Me.pnlCash.Size = New System.Drawing.Size(352, 57)
        Me.pnlCash.TabIndex = 18
        '
        'txtPureSum
        '
        Me.txtPureSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPureSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPureSum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPureSum.Location = New System.Drawing.Point(80, 3)
        Me.txtPureSum.Name = "txtPureSum"
        Me.txtPureSum.ReadOnly = True
        Me.txtPureSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPureSum.Size = New System.Drawing.Size(109, 22)
        Me.txtPureSum.TabIndex = 1
        Me.txtPureSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPureSum.Visible = False
        '
        'txtDiscountAmount
        '
        Me.txtDiscountAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiscountAmount.Location = New System.Drawing.Point(195, 3)
        Me.txtDiscountAmount.Name = "txtDiscountAmount"
        Me.txtDiscountAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDiscountAmount.Size = New System.Drawing.Size(111, 22)
        Me.txtDiscountAmount.TabIndex = 1
        Me.txtDiscountAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDiscountAmount.Visible = False
        '
        'lblDiscountAmount
        '
        Me.lblDiscountAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDiscountAmount.AutoSize = True
        Me.lblDiscountAmount.Location = New System.Drawing.Point(309, 7)
        Me.lblDiscountAmount.Name = "lblDiscountAmount"
        Me.lblDiscountAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDiscountAmount.Size = New System.Drawing.Size(39, 14)
        Me.lblDiscountAmount.TabIndex = 0
        Me.lblDiscountAmount.Text = "تخفیف"
        Me.lblDiscountAmount.Visible = False
        '
        'btnCash
        '
        Me.btnCash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCash.BackgroundImage = CType(resources.GetObject("btnCash.BackgroundImage"), System.Drawing.Image)
        Me.btnCash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCash.Location = New System.Drawing.Point(5, 7)
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(67, 49)
        Me.btnCash.TabIndex = 4
        Me.btnCash.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.btnCash, "نقدی F8")
        Me.btnCash.UseVisualStyleBackColor = False
        '
        'cboCName
        '
        Me.cboCName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCName.FormattingEnabled = True
        Me.cboCName.Location = New System.Drawing.Point(195, 30)
        Me.cboCName.Name = "cboCName"
        Me.cboCName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboCName.Size = New System.Drawing.Size(111, 22)
        Me.cboCName.TabIndex = 3
        '
        'lblCName
        '
        Me.lblCName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCName.AutoSize = True
        Me.lblCName.Location = New System.Drawing.Point(307, 34)
        Me.lblCName.Name = "lblCName"
        Me.lblCName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCName.Size = New System.Drawing.Size(42, 14)
        Me.lblCName.TabIndex = 2
        Me.lblCName.Text = "صندوق"
        '
        'chkBnf
        '
        Me.chkBnf.AutoSize = True
        Me.chkBnf.BackColor = System.Drawing.Color.Transparent
        Me.chkBnf.Checked = True
        Me.chkBnf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBnf.Location = New System.Drawing.Point(197, 7)
        Me.chkBnf.Name = "chkBnf"
        Me.chkBnf.Size = New System.Drawing.Size(58, 17)
        Me.chkBnf.TabIndex = 15
        Me.chkBnf.Text = "chkBnf"
        Me.chkBnf.UseVisualStyleBackColor = False
        Me.chkBnf.Visible = False
        '
        'pnlInsert
        '
        Me.pnlInsert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInsert.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.pnlInsert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInsert.Controls.Add(Me.CmbCurrency)
        Me.pnlInsert.Controls.Add(Me.Chkcurrency)
        Me.pnlInsert.Controls.Add(Me.PictureBox1)
        Me.pnlInsert.Controls.Add(Me.pnlProp1)
        Me.pnlInsert.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlInsert.Controls.Add(Me.txtOft)
        Me.pnlInsert.Controls.Add(Me.btnCalc)
        Me.pnlInsert.Controls.Add(Me.chkTaxCalc)
        Me.pnlInsert.Controls.Add(Me.btnUpdateFi)
        Me.pnlInsert.Controls.Add(Me.btnApplyDiscount)
        Me.pnlInsert.Controls.Add(Me.txtDiscount)
        Me.pnlInsert.Controls.Add(Me.cboGName)
        Me.pnlInsert.Controls.Add(Me.txtGCode)
        Me.pnlInsert.Controls.Add(Me.btnQuantity)
        Me.pnlInsert.Controls.Add(Me.btnGUpdate)
        Me.pnlInsert.Controls.Add(Me.btnOut)
        Me.pnlInsert.Controls.Add(Me.btnIn)
        Me.pnlInsert.Controls.Add(Me.btnGInsert)
        Me.pnlInsert.Controls.Add(Me.pnlProp5)
        Me.pnlInsert.Controls.Add(Me.pnlProp4)
        Me.pnlInsert.Controls.Add(Me.pnlProp6)
        Me.pnlInsert.Controls.Add(Me.pnlProp2)
        Me.pnlInsert.Controls.Add(Me.pnlProp3)
        Me.pnlInsert.Controls.Add(Me.pnlIBottom)
        Me.pnlInsert.Controls.Add(Me.lblFi)
        Me.pnlInsert.Controls.Add(Me.lblOft)
        Me.pnlInsert.Controls.Add(Me.txtTedad)
        Me.pnlInsert.Controls.Add(Me.lblTedad)
        Me.pnlInsert.Controls.Add(Me.cboSName)
        Me.pnlInsert.Controls.Add(Me.Label7)
        Me.pnlInsert.Controls.Add(Me.lblGName)
        Me.pnlInsert.Controls.Add(Me.cboPtName)
        Me.pnlInsert.Controls.Add(Me.lblPtName)
        Me.pnlInsert.Controls.Add(Me.cboDType)
        Me.pnlInsert.Controls.Add(Me.cboUnit)
        Me.pnlInsert.Controls.Add(Me.cboFi)
        Me.pnlInsert.Controls.Add(Me.txtAmount)
        Me.pnlInsert.Controls.Add(Me.Label6)
        Me.pnlInsert.Controls.Add(Me.chkDiscount)
        Me.pnlInsert.Controls.Add(Me.lblSName)
        Me.pnlInsert.Controls.Add(Me.txtIVHID)
        Me.pnlInsert.Controls.Add(Me.txtOldProp1)
        Me.pnlInsert.Controls.Add(Me.txtOldProp4)
        Me.pnlInsert.Controls.Add(Me.txtOldSID)
        Me.pnlInsert.Controls.Add(Me.txtOldProp5)
        Me.pnlInsert.Controls.Add(Me.txtOldProp2)
        Me.pnlInsert.Controls.Add(Me.txtOldProp6)
        Me.pnlInsert.Controls.Add(Me.txtOldProp3)
        Me.pnlInsert.Controls.Add(Me.mskOldIDate)
        Me.pnlInsert.Controls.Add(Me.txtGGName)
        Me.pnlInsert.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.pnlInsert.Location = New System.Drawing.Point(0, 98)
        Me.pnlInsert.Name = "pnlInsert"
        Me.pnlInsert.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.ManagedPanel
        Me.pnlInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlInsert.Size = New System.Drawing.Size(1262, 187)
        Me.pnlInsert.TabIndex = 1
        Me.pnlInsert.UsePaletteStyle = True
        '
        'CmbCurrency
        '
        Me.CmbCurrency.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.Enabled = False
        Me.CmbCurrency.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmbCurrency.FormattingEnabled = True
        Me.CmbCurrency.Location = New System.Drawing.Point(286, 92)
        Me.CmbCurrency.Name = "CmbCurrency"
        Me.CmbCurrency.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CmbCurrency.Size = New System.Drawing.Size(114, 24)
        Me.CmbCurrency.TabIndex = 56
        '
        'Chkcurrency
        '
        Me.Chkcurrency.AutoSize = True
        Me.Chkcurrency.BackColor = System.Drawing.Color.Transparent
        Me.Chkcurrency.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Chkcurrency.Enabled = False
        Me.Chkcurrency.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Chkcurrency.Location = New System.Drawing.Point(400, 96)
        Me.Chkcurrency.Name = "Chkcurrency"
        Me.Chkcurrency.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Chkcurrency.Size = New System.Drawing.Size(70, 18)
        Me.Chkcurrency.TabIndex = 55
        Me.Chkcurrency.Text = "چند ارزی"
        Me.Chkcurrency.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(265, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 83)
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = False
        '
        'pnlProp1
        '
        Me.pnlProp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProp1.BackColor = System.Drawing.Color.Transparent
        Me.pnlProp1.Controls.Add(Me.lblProp1)
        Me.pnlProp1.Controls.Add(Me.cboProp1)
        Me.pnlProp1.Location = New System.Drawing.Point(794, 90)
        Me.pnlProp1.Name = "pnlProp1"
        Me.pnlProp1.Size = New System.Drawing.Size(464, 30)
        Me.pnlProp1.TabIndex = 7
        Me.pnlProp1.TabStop = True
        Me.pnlProp1.Visible = False
        '
        'lblProp1
        '
        Me.lblProp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProp1.AutoSize = True
        Me.lblProp1.BackColor = System.Drawing.Color.Transparent
        Me.lblProp1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblProp1.Location = New System.Drawing.Point(395, 8)
        Me.lblProp1.Name = "lblProp1"
        Me.lblProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp1.Size = New System.Drawing.Size(39, 14)
        Me.lblProp1.TabIndex = 0
        Me.lblProp1.Text = "Prop1"
        Me.lblProp1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboProp1
        '
        Me.cboProp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProp1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboProp1.ForeColor = System.Drawing.Color.Black
        Me.cboProp1.FormattingEnabled = True
        Me.cboProp1.Location = New System.Drawing.Point(2, 3)
        Me.cboProp1.Name = "cboProp1"
        Me.cboProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp1.Size = New System.Drawing.Size(390, 24)
        Me.cboProp1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.45024!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.54976!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtSumTedad, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLastFee, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLastFee, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.74074!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.25926!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(212, 50)
        Me.TableLayoutPanel1.TabIndex = 52
        '
        'txtSumTedad
        '
        Me.txtSumTedad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSumTedad.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSumTedad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSumTedad.ForeColor = System.Drawing.Color.Black
        Me.txtSumTedad.Location = New System.Drawing.Point(99, 24)
        Me.txtSumTedad.Name = "txtSumTedad"
        Me.txtSumTedad.ReadOnly = True
        Me.txtSumTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSumTedad.Size = New System.Drawing.Size(109, 23)
        Me.txtSumTedad.TabIndex = 47
        Me.txtSumTedad.TabStop = False
        Me.txtSumTedad.Text = "0"
        Me.txtSumTedad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLastFee
        '
        Me.txtLastFee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastFee.BackColor = System.Drawing.Color.AliceBlue
        Me.txtLastFee.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLastFee.ForeColor = System.Drawing.Color.Black
        Me.txtLastFee.Location = New System.Drawing.Point(4, 24)
        Me.txtLastFee.Name = "txtLastFee"
        Me.txtLastFee.ReadOnly = True
        Me.txtLastFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtLastFee.Size = New System.Drawing.Size(88, 23)
        Me.txtLastFee.TabIndex = 47
        Me.txtLastFee.TabStop = False
        Me.txtLastFee.Text = "0"
        Me.txtLastFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLastFee
        '
        Me.lblLastFee.AutoSize = True
        Me.lblLastFee.BackColor = System.Drawing.Color.Transparent
        Me.lblLastFee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLastFee.Font = New System.Drawing.Font("B Yekan", 9.0!)
        Me.lblLastFee.Location = New System.Drawing.Point(4, 1)
        Me.lblLastFee.Name = "lblLastFee"
        Me.lblLastFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblLastFee.Size = New System.Drawing.Size(88, 19)
        Me.lblLastFee.TabIndex = 0
        Me.lblLastFee.Text = "آخرین فی خرید"
        Me.lblLastFee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("B Yekan", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(99, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(109, 19)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "موجودی"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOft
        '
        Me.txtOft.ForeColor = System.Drawing.Color.Black
        Me.txtOft.Location = New System.Drawing.Point(472, 5)
        Me.txtOft.Name = "txtOft"
        Me.txtOft.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOft.Size = New System.Drawing.Size(96, 24)
        Me.txtOft.TabIndex = 3
        Me.txtOft.Visible = False
        '
        'btnCalc
        '
        Me.btnCalc.BackColor = System.Drawing.Color.Transparent
        Me.btnCalc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalc.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnCalc.Location = New System.Drawing.Point(423, 126)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(18, 19)
        Me.btnCalc.TabIndex = 16
        Me.btnCalc.TabStop = False
        Me.btnCalc.Text = "محاسبه"
        Me.btnCalc.UseVisualStyleBackColor = False
        Me.btnCalc.Visible = False
        '
        'chkTaxCalc
        '
        Me.chkTaxCalc.AutoSize = True
        Me.chkTaxCalc.BackColor = System.Drawing.Color.Transparent
        Me.chkTaxCalc.Checked = True
        Me.chkTaxCalc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTaxCalc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkTaxCalc.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkTaxCalc.Location = New System.Drawing.Point(466, 65)
        Me.chkTaxCalc.Name = "chkTaxCalc"
        Me.chkTaxCalc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTaxCalc.Size = New System.Drawing.Size(102, 18)
        Me.chkTaxCalc.TabIndex = 48
        Me.chkTaxCalc.TabStop = False
        Me.chkTaxCalc.Text = "محاسبه مالیات"
        Me.chkTaxCalc.UseVisualStyleBackColor = False
        '
        'btnUpdateFi
        '
        Me.btnUpdateFi.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdateFi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdateFi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnUpdateFi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateFi.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnUpdateFi.Location = New System.Drawing.Point(796, 35)
        Me.btnUpdateFi.Name = "btnUpdateFi"
        Me.btnUpdateFi.Size = New System.Drawing.Size(22, 23)
        Me.btnUpdateFi.TabIndex = 0
        Me.btnUpdateFi.TabStop = False
        Me.btnUpdateFi.Text = "√"
        Me.ToolTip1.SetToolTip(Me.btnUpdateFi, "به روز کردن قیمت")
        Me.btnUpdateFi.UseVisualStyleBackColor = False
        Me.btnUpdateFi.Visible = False
        '
        'btnApplyDiscount
        '
        Me.btnApplyDiscount.BackColor = System.Drawing.Color.Transparent
        Me.btnApplyDiscount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnApplyDiscount.Enabled = False
        Me.btnApplyDiscount.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnApplyDiscount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplyDiscount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnApplyDiscount.Location = New System.Drawing.Point(395, 35)
        Me.btnApplyDiscount.Name = "btnApplyDiscount"
        Me.btnApplyDiscount.Size = New System.Drawing.Size(19, 22)
        Me.btnApplyDiscount.TabIndex = 0
        Me.btnApplyDiscount.TabStop = False
        Me.btnApplyDiscount.Text = "√"
        Me.ToolTip1.SetToolTip(Me.btnApplyDiscount, "اعمال تخفيف بر روي كليه رديفهاي فاكتور")
        Me.btnApplyDiscount.UseVisualStyleBackColor = False
        '
        'txtDiscount
        '
        Me.txtDiscount.Enabled = False
        Me.txtDiscount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDiscount.ForeColor = System.Drawing.Color.Black
        Me.txtDiscount.Location = New System.Drawing.Point(472, 35)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDiscount.Size = New System.Drawing.Size(96, 22)
        Me.txtDiscount.TabIndex = 4
        '
        'cboGName
        '
        Me.cboGName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboGName.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.cboGName.Location = New System.Drawing.Point(766, 5)
        Me.cboGName.Name = "cboGName"
        Me.cboGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboGName.Size = New System.Drawing.Size(420, 24)
        Me.cboGName.TabIndex = 0
        '
        'txtGCode
        '
        Me.txtGCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGCode.Location = New System.Drawing.Point(710, 5)
        Me.txtGCode.Name = "txtGCode"
        Me.txtGCode.ReadOnly = True
        Me.txtGCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGCode.Size = New System.Drawing.Size(55, 24)
        Me.txtGCode.TabIndex = 47
        Me.txtGCode.TabStop = False
        Me.txtGCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnQuantity
        '
        Me.btnQuantity.BackColor = System.Drawing.Color.Transparent
        Me.btnQuantity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnQuantity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuantity.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnQuantity.Location = New System.Drawing.Point(445, 126)
        Me.btnQuantity.Name = "btnQuantity"
        Me.btnQuantity.Size = New System.Drawing.Size(21, 19)
        Me.btnQuantity.TabIndex = 15
        Me.btnQuantity.TabStop = False
        Me.btnQuantity.Text = "موجودی"
        Me.btnQuantity.UseVisualStyleBackColor = False
        Me.btnQuantity.Visible = False
        '
        'btnGUpdate
        '
        Me.btnGUpdate.BackColor = System.Drawing.Color.Black
        Me.btnGUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGUpdate.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnGUpdate.ForeColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnGUpdate.Location = New System.Drawing.Point(606, 5)
        Me.btnGUpdate.Name = "btnGUpdate"
        Me.btnGUpdate.Size = New System.Drawing.Size(85, 24)
        Me.btnGUpdate.TabIndex = 11
        Me.btnGUpdate.TabStop = False
        Me.btnGUpdate.Text = "اصلاح کالا F7"
        Me.btnGUpdate.UseVisualStyleBackColor = False
        '
        'btnOut
        '
        Me.btnOut.BackColor = System.Drawing.Color.Transparent
        Me.btnOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnOut.Location = New System.Drawing.Point(87, 57)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(82, 25)
        Me.btnOut.TabIndex = 13
        Me.btnOut.TabStop = False
        Me.btnOut.Text = "F4 فروش ها"
        Me.btnOut.UseVisualStyleBackColor = False
        '
        'btnIn
        '
        Me.btnIn.BackColor = System.Drawing.Color.Transparent
        Me.btnIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIn.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnIn.Location = New System.Drawing.Point(11, 57)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(74, 25)
        Me.btnIn.TabIndex = 12
        Me.btnIn.TabStop = False
        Me.btnIn.Text = "F3  خريدها"
        Me.btnIn.UseVisualStyleBackColor = False
        '
        'btnGInsert
        '
        Me.btnGInsert.BackColor = System.Drawing.Color.Black
        Me.btnGInsert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGInsert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGInsert.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnGInsert.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGInsert.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnGInsert.ForeColor = System.Drawing.Color.White
        Me.btnGInsert.Location = New System.Drawing.Point(692, 5)
        Me.btnGInsert.Name = "btnGInsert"
        Me.btnGInsert.Size = New System.Drawing.Size(17, 24)
        Me.btnGInsert.TabIndex = 1
        Me.btnGInsert.TabStop = False
        Me.btnGInsert.Text = "+"
        Me.btnGInsert.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnGInsert, "F1")
        Me.btnGInsert.UseVisualStyleBackColor = False
        '
        'pnlProp5
        '
        Me.pnlProp5.BackColor = System.Drawing.Color.Transparent
        Me.pnlProp5.Controls.Add(Me.cboProp5)
        Me.pnlProp5.Controls.Add(Me.lblProp5)
        Me.pnlProp5.Location = New System.Drawing.Point(631, 118)
        Me.pnlProp5.Name = "pnlProp5"
        Me.pnlProp5.Size = New System.Drawing.Size(162, 30)
        Me.pnlProp5.TabIndex = 11
        Me.pnlProp5.TabStop = True
        Me.pnlProp5.Visible = False
        '
        'cboProp5
        '
        Me.cboProp5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProp5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboProp5.ForeColor = System.Drawing.Color.Black
        Me.cboProp5.FormattingEnabled = True
        Me.cboProp5.Location = New System.Drawing.Point(3, 3)
        Me.cboProp5.Name = "cboProp5"
        Me.cboProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp5.Size = New System.Drawing.Size(102, 24)
        Me.cboProp5.TabIndex = 0
        '
        'lblProp5
        '
        Me.lblProp5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProp5.AutoSize = True
        Me.lblProp5.BackColor = System.Drawing.Color.Transparent
        Me.lblProp5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblProp5.Location = New System.Drawing.Point(108, 8)
        Me.lblProp5.Name = "lblProp5"
        Me.lblProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp5.Size = New System.Drawing.Size(39, 14)
        Me.lblProp5.TabIndex = 0
        Me.lblProp5.Text = "Prop5"
        Me.lblProp5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlProp4
        '
        Me.pnlProp4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProp4.BackColor = System.Drawing.Color.Transparent
        Me.pnlProp4.Controls.Add(Me.cboProp4)
        Me.pnlProp4.Controls.Add(Me.lblProp4)
        Me.pnlProp4.Location = New System.Drawing.Point(794, 118)
        Me.pnlProp4.Name = "pnlProp4"
        Me.pnlProp4.Size = New System.Drawing.Size(464, 30)
        Me.pnlProp4.TabIndex = 10
        Me.pnlProp4.TabStop = True
        Me.pnlProp4.Visible = False
        '
        'cboProp4
        '
        Me.cboProp4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProp4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboProp4.ForeColor = System.Drawing.Color.Black
        Me.cboProp4.FormattingEnabled = True
        Me.cboProp4.Location = New System.Drawing.Point(2, 3)
        Me.cboProp4.Name = "cboProp4"
        Me.cboProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp4.Size = New System.Drawing.Size(390, 24)
        Me.cboProp4.TabIndex = 0
        '
        'lblProp4
        '
        Me.lblProp4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProp4.AutoSize = True
        Me.lblProp4.BackColor = System.Drawing.Color.Transparent
        Me.lblProp4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblProp4.Location = New System.Drawing.Point(395, 8)
        Me.lblProp4.Name = "lblProp4"
        Me.lblProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp4.Size = New System.Drawing.Size(39, 14)
        Me.lblProp4.TabIndex = 0
        Me.lblProp4.Text = "Prop4"
        Me.lblProp4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlProp6
        '
        Me.pnlProp6.BackColor = System.Drawing.Color.Transparent
        Me.pnlProp6.Controls.Add(Me.cboProp6)
        Me.pnlProp6.Controls.Add(Me.lblProp6)
        Me.pnlProp6.Location = New System.Drawing.Point(472, 118)
        Me.pnlProp6.Name = "pnlProp6"
        Me.pnlProp6.Size = New System.Drawing.Size(158, 30)
        Me.pnlProp6.TabIndex = 12
        Me.pnlProp6.TabStop = True
        Me.pnlProp6.Visible = False
        '
        'cboProp6
        '
        Me.cboProp6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProp6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboProp6.ForeColor = System.Drawing.Color.Black
        Me.cboProp6.FormattingEnabled = True
        Me.cboProp6.Location = New System.Drawing.Point(4, 3)
        Me.cboProp6.Name = "cboProp6"
        Me.cboProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp6.Size = New System.Drawing.Size(92, 24)
        Me.cboProp6.TabIndex = 0
        Me.cboProp6.TabStop = False
        '
        'lblProp6
        '
        Me.lblProp6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProp6.AutoSize = True
        Me.lblProp6.BackColor = System.Drawing.Color.Transparent
        Me.lblProp6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblProp6.Location = New System.Drawing.Point(99, 8)
        Me.lblProp6.Name = "lblProp6"
        Me.lblProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp6.Size = New System.Drawing.Size(39, 14)
        Me.lblProp6.TabIndex = 0
        Me.lblProp6.Text = "Prop6"
        Me.lblProp6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlProp2
        '
        Me.pnlProp2.BackColor = System.Drawing.Color.Transparent
        Me.pnlProp2.Controls.Add(Me.cboProp2)
        Me.pnlProp2.Controls.Add(Me.lblProp2)
        Me.pnlProp2.Location = New System.Drawing.Point(631, 90)
        Me.pnlProp2.Name = "pnlProp2"
        Me.pnlProp2.Size = New System.Drawing.Size(162, 30)
        Me.pnlProp2.TabIndex = 8
        Me.pnlProp2.TabStop = True
        Me.pnlProp2.Visible = False
        '
        'cboProp2
        '
        Me.cboProp2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProp2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboProp2.ForeColor = System.Drawing.Color.Black
        Me.cboProp2.FormattingEnabled = True
        Me.cboProp2.Location = New System.Drawing.Point(3, 3)
        Me.cboProp2.Name = "cboProp2"
        Me.cboProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp2.Size = New System.Drawing.Size(102, 24)
        Me.cboProp2.TabIndex = 0
        '
        'lblProp2
        '
        Me.lblProp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProp2.AutoSize = True
        Me.lblProp2.BackColor = System.Drawing.Color.Transparent
        Me.lblProp2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblProp2.Location = New System.Drawing.Point(108, 8)
        Me.lblProp2.Name = "lblProp2"
        Me.lblProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp2.Size = New System.Drawing.Size(39, 14)
        Me.lblProp2.TabIndex = 0
        Me.lblProp2.Text = "Prop2"
        Me.lblProp2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlProp3
        '
        Me.pnlProp3.BackColor = System.Drawing.Color.Transparent
        Me.pnlProp3.Controls.Add(Me.cboProp3)
        Me.pnlProp3.Controls.Add(Me.lblProp3)
        Me.pnlProp3.Controls.Add(Me.mskExpireDate)
        Me.pnlProp3.Location = New System.Drawing.Point(472, 90)
        Me.pnlProp3.Name = "pnlProp3"
        Me.pnlProp3.Size = New System.Drawing.Size(158, 30)
        Me.pnlProp3.TabIndex = 9
        Me.pnlProp3.TabStop = True
        Me.pnlProp3.Visible = False
        '
        'cboProp3
        '
        Me.cboProp3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProp3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboProp3.ForeColor = System.Drawing.Color.Black
        Me.cboProp3.FormattingEnabled = True
        Me.cboProp3.Location = New System.Drawing.Point(4, 3)
        Me.cboProp3.Name = "cboProp3"
        Me.cboProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp3.Size = New System.Drawing.Size(92, 24)
        Me.cboProp3.TabIndex = 1
        '
        'lblProp3
        '
        Me.lblProp3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProp3.AutoSize = True
        Me.lblProp3.BackColor = System.Drawing.Color.Transparent
        Me.lblProp3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblProp3.Location = New System.Drawing.Point(99, 8)
        Me.lblProp3.Name = "lblProp3"
        Me.lblProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp3.Size = New System.Drawing.Size(61, 13)
        Me.lblProp3.TabIndex = 0
        Me.lblProp3.Text = "تاریخ مصرف"
        Me.lblProp3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlIBottom
        '
        Me.pnlIBottom.BackColor = System.Drawing.Color.Transparent
        Me.pnlIBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIBottom.Controls.Add(Me.btnImport)
        Me.pnlIBottom.Controls.Add(Me.chkSimilar)
        Me.pnlIBottom.Controls.Add(Me.txtGSDescription)
        Me.pnlIBottom.Controls.Add(Me.btnCancel)
        Me.pnlIBottom.Controls.Add(Me.btnOK)
        Me.pnlIBottom.Controls.Add(Me.Label2)
        Me.pnlIBottom.Controls.Add(Me.txtInvNo)
        Me.pnlIBottom.Controls.Add(Me.lblInvNo)
        Me.pnlIBottom.Controls.Add(Me.chkBnf)
        Me.pnlIBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlIBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlIBottom.Location = New System.Drawing.Point(0, 151)
        Me.pnlIBottom.Name = "pnlIBottom"
        Me.pnlIBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.ManagedPanel
        Me.pnlIBottom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlIBottom.Size = New System.Drawing.Size(1260, 34)
        Me.pnlIBottom.TabIndex = 13
        Me.pnlIBottom.UsePaletteStyle = False
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImport.BackgroundImage = CType(resources.GetObject("btnImport.BackgroundImage"), System.Drawing.Image)
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImport.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.ForeColor = System.Drawing.Color.Black
        Me.btnImport.Location = New System.Drawing.Point(166, 2)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(30, 27)
        Me.btnImport.TabIndex = 2
        Me.btnImport.TabStop = False
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'chkSimilar
        '
        Me.chkSimilar.AutoSize = True
        Me.chkSimilar.BackColor = System.Drawing.Color.Transparent
        Me.chkSimilar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSimilar.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkSimilar.Location = New System.Drawing.Point(200, 6)
        Me.chkSimilar.Name = "chkSimilar"
        Me.chkSimilar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkSimilar.Size = New System.Drawing.Size(158, 18)
        Me.chkSimilar.TabIndex = 1
        Me.chkSimilar.TabStop = False
        Me.chkSimilar.Text = "افزودن ردیف به ازای هرکالا"
        Me.chkSimilar.UseVisualStyleBackColor = False
        '
        'txtGSDescription
        '
        Me.txtGSDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGSDescription.ForeColor = System.Drawing.Color.Black
        Me.txtGSDescription.Location = New System.Drawing.Point(532, 5)
        Me.txtGSDescription.MaxLength = 100
        Me.txtGSDescription.Name = "txtGSDescription"
        Me.txtGSDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGSDescription.Size = New System.Drawing.Size(653, 21)
        Me.txtGSDescription.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(6, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(81, 28)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.Location = New System.Drawing.Point(90, 2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(71, 28)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(1189, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(62, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "تـوضـيـحـات"
        '
        'txtInvNo
        '
        Me.txtInvNo.ForeColor = System.Drawing.Color.Black
        Me.txtInvNo.Location = New System.Drawing.Point(360, 5)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtInvNo.Size = New System.Drawing.Size(78, 21)
        Me.txtInvNo.TabIndex = 7
        Me.txtInvNo.TabStop = False
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtInvNo.Visible = False
        '
        'lblInvNo
        '
        Me.lblInvNo.AutoSize = True
        Me.lblInvNo.BackColor = System.Drawing.Color.Transparent
        Me.lblInvNo.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblInvNo.Location = New System.Drawing.Point(441, 8)
        Me.lblInvNo.Name = "lblInvNo"
        Me.lblInvNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblInvNo.Size = New System.Drawing.Size(58, 14)
        Me.lblInvNo.TabIndex = 3
        Me.lblInvNo.Text = "ش. فاكتور"
        Me.lblInvNo.Visible = False
        '
        'lblFi
        '
        Me.lblFi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFi.AutoSize = True
        Me.lblFi.BackColor = System.Drawing.Color.Transparent
        Me.lblFi.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblFi.Location = New System.Drawing.Point(1190, 39)
        Me.lblFi.Name = "lblFi"
        Me.lblFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFi.Size = New System.Drawing.Size(34, 14)
        Me.lblFi.TabIndex = 5
        Me.lblFi.Text = "قیمت"
        '
        'lblOft
        '
        Me.lblOft.AutoSize = True
        Me.lblOft.BackColor = System.Drawing.Color.Transparent
        Me.lblOft.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblOft.Location = New System.Drawing.Point(574, 10)
        Me.lblOft.Name = "lblOft"
        Me.lblOft.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblOft.Size = New System.Drawing.Size(26, 14)
        Me.lblOft.TabIndex = 10
        Me.lblOft.Text = "افت"
        Me.lblOft.Visible = False
        '
        'txtTedad
        '
        Me.txtTedad.ForeColor = System.Drawing.Color.Black
        Me.txtTedad.Location = New System.Drawing.Point(681, 34)
        Me.txtTedad.Name = "txtTedad"
        Me.txtTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTedad.Size = New System.Drawing.Size(55, 24)
        Me.txtTedad.TabIndex = 2
        '
        'lblTedad
        '
        Me.lblTedad.AutoSize = True
        Me.lblTedad.BackColor = System.Drawing.Color.Transparent
        Me.lblTedad.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblTedad.Location = New System.Drawing.Point(739, 39)
        Me.lblTedad.Name = "lblTedad"
        Me.lblTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTedad.Size = New System.Drawing.Size(33, 14)
        Me.lblTedad.TabIndex = 7
        Me.lblTedad.Text = "مقدار"
        '
        'cboSName
        '
        Me.cboSName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboSName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSName.FormattingEnabled = True
        Me.cboSName.Location = New System.Drawing.Point(796, 62)
        Me.cboSName.Name = "cboSName"
        Me.cboSName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboSName.Size = New System.Drawing.Size(390, 24)
        Me.cboSName.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(693, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(41, 14)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "کد کالا"
        Me.Label7.Visible = False
        '
        'lblGName
        '
        Me.lblGName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGName.AutoSize = True
        Me.lblGName.BackColor = System.Drawing.Color.Transparent
        Me.lblGName.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblGName.Location = New System.Drawing.Point(1190, 10)
        Me.lblGName.Name = "lblGName"
        Me.lblGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblGName.Size = New System.Drawing.Size(24, 14)
        Me.lblGName.TabIndex = 0
        Me.lblGName.Text = "کالا"
        '
        'cboPtName
        '
        Me.cboPtName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPtName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPtName.FormattingEnabled = True
        Me.cboPtName.Location = New System.Drawing.Point(629, 62)
        Me.cboPtName.Name = "cboPtName"
        Me.cboPtName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPtName.Size = New System.Drawing.Size(107, 24)
        Me.cboPtName.TabIndex = 6
        '
        'lblPtName
        '
        Me.lblPtName.AutoSize = True
        Me.lblPtName.BackColor = System.Drawing.Color.Transparent
        Me.lblPtName.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblPtName.Location = New System.Drawing.Point(739, 67)
        Me.lblPtName.Name = "lblPtName"
        Me.lblPtName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPtName.Size = New System.Drawing.Size(34, 14)
        Me.lblPtName.TabIndex = 18
        Me.lblPtName.Text = "بخش"
        '
        'cboDType
        '
        Me.cboDType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDType.Enabled = False
        Me.cboDType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboDType.FormattingEnabled = True
        Me.cboDType.Items.AddRange(New Object() {"درصد", "ريال"})
        Me.cboDType.Location = New System.Drawing.Point(415, 35)
        Me.cboDType.Name = "cboDType"
        Me.cboDType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboDType.Size = New System.Drawing.Size(57, 22)
        Me.cboDType.TabIndex = 10
        Me.cboDType.TabStop = False
        '
        'cboUnit
        '
        Me.cboUnit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit.FormattingEnabled = True
        Me.cboUnit.Location = New System.Drawing.Point(629, 34)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboUnit.Size = New System.Drawing.Size(51, 24)
        Me.cboUnit.TabIndex = 3
        '
        'cboFi
        '
        Me.cboFi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFi.ForeColor = System.Drawing.Color.Black
        Me.cboFi.FormattingEnabled = True
        Me.cboFi.Location = New System.Drawing.Point(820, 34)
        Me.cboFi.Name = "cboFi"
        Me.cboFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboFi.Size = New System.Drawing.Size(366, 24)
        Me.cboFi.TabIndex = 1
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.Color.Black
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.txtAmount.ForeColor = System.Drawing.Color.Yellow
        Me.txtAmount.Location = New System.Drawing.Point(11, 86)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(167, 25)
        Me.txtAmount.TabIndex = 14
        Me.txtAmount.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(180, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(53, 14)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "قيمت كل"
        '
        'chkDiscount
        '
        Me.chkDiscount.AutoSize = True
        Me.chkDiscount.BackColor = System.Drawing.Color.Transparent
        Me.chkDiscount.Checked = True
        Me.chkDiscount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDiscount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDiscount.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkDiscount.Location = New System.Drawing.Point(569, 37)
        Me.chkDiscount.Name = "chkDiscount"
        Me.chkDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkDiscount.Size = New System.Drawing.Size(58, 18)
        Me.chkDiscount.TabIndex = 8
        Me.chkDiscount.TabStop = False
        Me.chkDiscount.Text = "تخفیف"
        Me.chkDiscount.UseVisualStyleBackColor = False
        '
        'lblSName
        '
        Me.lblSName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSName.AutoSize = True
        Me.lblSName.BackColor = System.Drawing.Color.Transparent
        Me.lblSName.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblSName.Location = New System.Drawing.Point(1190, 67)
        Me.lblSName.Name = "lblSName"
        Me.lblSName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSName.Size = New System.Drawing.Size(25, 14)
        Me.lblSName.TabIndex = 16
        Me.lblSName.Text = "انبار"
        '
        'txtIVHID
        '
        Me.txtIVHID.Location = New System.Drawing.Point(219, 176)
        Me.txtIVHID.Name = "txtIVHID"
        Me.txtIVHID.Size = New System.Drawing.Size(22, 24)
        Me.txtIVHID.TabIndex = 24
        Me.txtIVHID.Text = "0"
        Me.txtIVHID.Visible = False
        '
        'txtOldProp1
        '
        Me.txtOldProp1.Location = New System.Drawing.Point(61, 176)
        Me.txtOldProp1.Name = "txtOldProp1"
        Me.txtOldProp1.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp1.TabIndex = 25
        Me.txtOldProp1.Visible = False
        '
        'txtOldProp4
        '
        Me.txtOldProp4.Location = New System.Drawing.Point(31, 176)
        Me.txtOldProp4.Name = "txtOldProp4"
        Me.txtOldProp4.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp4.TabIndex = 25
        Me.txtOldProp4.Visible = False
        '
        'txtOldSID
        '
        Me.txtOldSID.Location = New System.Drawing.Point(72, 176)
        Me.txtOldSID.Name = "txtOldSID"
        Me.txtOldSID.Size = New System.Drawing.Size(19, 24)
        Me.txtOldSID.TabIndex = 25
        Me.txtOldSID.Text = "0"
        Me.txtOldSID.Visible = False
        '
        'txtOldProp5
        '
        Me.txtOldProp5.Location = New System.Drawing.Point(21, 176)
        Me.txtOldProp5.Name = "txtOldProp5"
        Me.txtOldProp5.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp5.TabIndex = 26
        Me.txtOldProp5.Visible = False
        '
        'txtOldProp2
        '
        Me.txtOldProp2.Location = New System.Drawing.Point(51, 176)
        Me.txtOldProp2.Name = "txtOldProp2"
        Me.txtOldProp2.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp2.TabIndex = 24
        Me.txtOldProp2.Visible = False
        '
        'txtOldProp6
        '
        Me.txtOldProp6.Location = New System.Drawing.Point(11, 176)
        Me.txtOldProp6.Name = "txtOldProp6"
        Me.txtOldProp6.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp6.TabIndex = 26
        Me.txtOldProp6.Visible = False
        '
        'txtOldProp3
        '
        Me.txtOldProp3.Location = New System.Drawing.Point(41, 176)
        Me.txtOldProp3.Name = "txtOldProp3"
        Me.txtOldProp3.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp3.TabIndex = 24
        Me.txtOldProp3.Visible = False
        '
        'mskOldIDate
        '
        Me.mskOldIDate.BackColor = System.Drawing.Color.White
        Me.mskOldIDate.BorderColor = System.Drawing.Color.Black
        Me.mskOldIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.LightSkyBlue
        Me.mskOldIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskOldIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskOldIDate.Day = 26
        Me.mskOldIDate.EmptyPersianDate = ""
        Me.mskOldIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskOldIDate.Location = New System.Drawing.Point(2, 178)
        Me.mskOldIDate.Month = 2
        Me.mskOldIDate.Name = "mskOldIDate"
        Me.mskOldIDate.PersianDate = "1399/02/26"
        Me.mskOldIDate.SelectedDate = "1399/02/26"
        Me.mskOldIDate.ShowLongDateString = True
        Me.mskOldIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskOldIDate.TabIndex = 27
        Me.mskOldIDate.Visible = False
        Me.mskOldIDate.Year = 1399
        '
        'txtGGName
        '
        Me.txtGGName.Location = New System.Drawing.Point(241, 185)
        Me.txtGGName.Name = "txtGGName"
        Me.txtGGName.Size = New System.Drawing.Size(22, 24)
        Me.txtGGName.TabIndex = 51
        Me.txtGGName.Visible = False
        '
        'txtGID
        '
        Me.txtGID.Location = New System.Drawing.Point(194, 176)
        Me.txtGID.Name = "txtGID"
        Me.txtGID.Size = New System.Drawing.Size(22, 20)
        Me.txtGID.TabIndex = 26
        Me.txtGID.Text = "0"
        Me.txtGID.Visible = False
        '
        'mskExpireDate
        '
        Me.mskExpireDate.BackColor = System.Drawing.Color.White
        Me.mskExpireDate.BorderColor = System.Drawing.Color.Black
        Me.mskExpireDate.Button_Enabled = False
        Me.mskExpireDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.LightSkyBlue
        Me.mskExpireDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskExpireDate.DateTime = New Date(CType(0, Long))
        Me.mskExpireDate.Day = 0
        Me.mskExpireDate.EmptyPersianDate = ""
        Me.mskExpireDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskExpireDate.Location = New System.Drawing.Point(22, 5)
        Me.mskExpireDate.Month = 0
        Me.mskExpireDate.Name = "mskExpireDate"
        Me.mskExpireDate.PersianDate = ""
        Me.mskExpireDate.SelectedDate = ""
        Me.mskExpireDate.ShowLongDateString = False
        Me.mskExpireDate.Size = New System.Drawing.Size(138, 24)
        Me.mskExpireDate.TabIndex = 0
        Me.mskExpireDate.Year = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ردیف"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "كد کالا"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "کد ویژه"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "نام کالا"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "GID"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "گروه کالا"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Ratio"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "BaseQuantity"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "مقدار پایه"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Oft"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "افت"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle17.Format = "###,0.####"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn13.HeaderText = "تعداد"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "مقدار - نوع"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "واحد"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 70
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "WUnit"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "BaseFi"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "DiscountedFi"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Visible = False
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Fi"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Visible = False
        Me.DataGridViewTextBoxColumn19.Width = 120
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "قيمت پایه"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 120
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Discount"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "میزان تخفيف"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Visible = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "قیمت با تخفیف"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'DataGridViewTextBoxColumn24
        '
        DataGridViewCellStyle18.Format = "###,0.##"
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn24.HeaderText = "قیمت کل"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        DataGridViewCellStyle19.Format = "###,0.##"
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn25.HeaderText = "میزان مالیات"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "قیمت نهایی"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "سطح فی فروش"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "انبار"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Width = 50
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "SID"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Visible = False
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "بخش"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Width = 50
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "PtID"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Visible = False
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "Prop1"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Visible = False
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.HeaderText = "Prop2"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Visible = False
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "Prop3"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Visible = False
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "Prop4"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Visible = False
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "Prop5"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Visible = False
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "Prop6"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Visible = False
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "درصد بازاریابی"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "توضيحات"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        '
        'DataGridViewTextBoxColumn40
        '
        DataGridViewCellStyle20.Format = "###,0.####"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn40.HeaderText = "مبلغ کل"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.HeaderText = "IVHID"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.Visible = False
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.HeaderText = "RState"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        Me.DataGridViewTextBoxColumn42.Visible = False
        '
        'frmInVoiceFF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(1262, 654)
        Me.Controls.Add(Me.pnlInsert)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 390)
        Me.Name = "frmInVoiceFF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "خرید"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.nudMtPercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsDataGridView.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.gbxStatus.ResumeLayout(False)
        Me.gbxStatus.PerformLayout()
        Me.pnlCash.ResumeLayout(False)
        Me.pnlCash.PerformLayout()
        Me.pnlInsert.ResumeLayout(False)
        Me.pnlInsert.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProp1.ResumeLayout(False)
        Me.pnlProp1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.pnlProp5.ResumeLayout(False)
        Me.pnlProp5.PerformLayout()
        Me.pnlProp4.ResumeLayout(False)
        Me.pnlProp4.PerformLayout()
        Me.pnlProp6.ResumeLayout(False)
        Me.pnlProp6.PerformLayout()
        Me.pnlProp2.ResumeLayout(False)
        Me.pnlProp2.PerformLayout()
        Me.pnlProp3.ResumeLayout(False)
        Me.pnlProp3.PerformLayout()
        Me.pnlIBottom.ResumeLayout(False)
        Me.pnlIBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
