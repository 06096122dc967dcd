Partial Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInVoiceFF2))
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlTop = New ZalleNix.Utility.Controls.Panel()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.cboDriver = New System.Windows.Forms.ComboBox()
        Me.cboMtID = New System.Windows.Forms.ComboBox()
        Me.nudMtPercent = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.btnCode = New System.Windows.Forms.Button()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.btnPInsert = New System.Windows.Forms.Button()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtBedBesKol = New System.Windows.Forms.TextBox()
        Me.btnApplyFee = New System.Windows.Forms.Button()
        Me.lblBedBesKol = New System.Windows.Forms.Label()
        Me.lblFee = New System.Windows.Forms.Label()
        Me.cboFee = New System.Windows.Forms.ComboBox()
        Me.lblBedBes = New System.Windows.Forms.Label()
        Me.txtBedBes = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmsDataGridView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuUpdateRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBottom = New ZalleNix.Utility.Controls.Panel()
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
        Me.btnGUpdate = New System.Windows.Forms.Button()
        Me.pnlIBottom = New ZalleNix.Utility.Controls.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.chkSimilar = New System.Windows.Forms.CheckBox()
        Me.txtGSDescription = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtInvNo = New System.Windows.Forms.TextBox()
        Me.lblInvNo = New System.Windows.Forms.Label()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtSumTedad = New System.Windows.Forms.TextBox()
        Me.txtLastFee = New System.Windows.Forms.TextBox()
        Me.lblLastFee = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOft = New System.Windows.Forms.TextBox()
        Me.btnUpdateFi = New System.Windows.Forms.Button()
        Me.btnApplyDiscount = New System.Windows.Forms.Button()
        Me.txtDiscount = New System.Windows.Forms.TextBox()
        Me.cboGName = New System.Windows.Forms.ComboBox()
        Me.txtGCode = New System.Windows.Forms.TextBox()
        Me.btnOut = New System.Windows.Forms.Button()
        Me.btnIn = New System.Windows.Forms.Button()
        Me.btnGInsert = New System.Windows.Forms.Button()
        Me.lblFi = New System.Windows.Forms.Label()
        Me.lblOft = New System.Windows.Forms.Label()
        Me.txtTedad = New System.Windows.Forms.TextBox()
        Me.lblTedad = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblGName = New System.Windows.Forms.Label()
        Me.cboDType = New System.Windows.Forms.ComboBox()
        Me.cboUnit = New System.Windows.Forms.ComboBox()
        Me.cboFi = New System.Windows.Forms.ComboBox()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkDiscount = New System.Windows.Forms.CheckBox()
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
        Me.Chkcurrency = New System.Windows.Forms.CheckBox()
        Me.pnlProp1 = New System.Windows.Forms.Panel()
        Me.lblProp1 = New System.Windows.Forms.Label()
        Me.cboProp1 = New System.Windows.Forms.ComboBox()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.chkTaxCalc = New System.Windows.Forms.CheckBox()
        Me.btnQuantity = New System.Windows.Forms.Button()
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
        Me.cboSName = New System.Windows.Forms.ComboBox()
        Me.cboPtName = New System.Windows.Forms.ComboBox()
        Me.lblPtName = New System.Windows.Forms.Label()
        Me.lblSName = New System.Windows.Forms.Label()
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.txt_raw_resp = New System.Windows.Forms.TextBox()
        Me.pnlTop.SuspendLayout
        CType(Me.nudMtPercent,System.ComponentModel.ISupportInitialize).BeginInit
        Me.cmsDataGridView.SuspendLayout
        Me.pnlBottom.SuspendLayout
        Me.gbxStatus.SuspendLayout
        Me.pnlCash.SuspendLayout
        Me.pnlInsert.SuspendLayout
        Me.pnlIBottom.SuspendLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TableLayoutPanel1.SuspendLayout
        Me.pnlProp1.SuspendLayout
        Me.pnlProp5.SuspendLayout
        Me.pnlProp4.SuspendLayout
        Me.pnlProp6.SuspendLayout
        Me.pnlProp2.SuspendLayout
        Me.pnlProp3.SuspendLayout
        CType(Me.dgv,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel1.SuspendLayout
        Me.SuspendLayout
        '
        'pnlTop
        '
        Me.pnlTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.Controls.Add(Me.mskIDate)
        Me.pnlTop.Controls.Add(Me.cboDriver)
        Me.pnlTop.Controls.Add(Me.cboMtID)
        Me.pnlTop.Controls.Add(Me.nudMtPercent)
        Me.pnlTop.Controls.Add(Me.Label8)
        Me.pnlTop.Controls.Add(Me.Label11)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.txtCode)
        Me.pnlTop.Controls.Add(Me.btnCode)
        Me.pnlTop.Controls.Add(Me.lblIDate)
        Me.pnlTop.Controls.Add(Me.cboPName)
        Me.pnlTop.Controls.Add(Me.lblCode)
        Me.pnlTop.Controls.Add(Me.btnPInsert)
        Me.pnlTop.Controls.Add(Me.lblPName)
        Me.pnlTop.Controls.Add(Me.txtDescription)
        Me.pnlTop.Controls.Add(Me.lblDescription)
        Me.pnlTop.Controls.Add(Me.txtBedBesKol)
        Me.pnlTop.Controls.Add(Me.btnApplyFee)
        Me.pnlTop.Controls.Add(Me.lblBedBesKol)
        Me.pnlTop.Controls.Add(Me.lblFee)
        Me.pnlTop.Controls.Add(Me.cboFee)
        Me.pnlTop.Controls.Add(Me.lblBedBes)
        Me.pnlTop.Controls.Add(Me.txtBedBes)
        Me.pnlTop.Font = New System.Drawing.Font("Tahoma", 10!)
        Me.pnlTop.ForeColor = System.Drawing.Color.Black
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Office2003
        Me.pnlTop.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlTop.Size = New System.Drawing.Size(811, 71)
        Me.pnlTop.TabIndex = 0
        Me.pnlTop.UsePaletteStyle = true
        '
        'mskIDate
        '
        Me.mskIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.mskIDate.BackColor = System.Drawing.Color.AliceBlue
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Blue
        Me.mskIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.mskIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskIDate.Day = 26
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.mskIDate.ForeColor = System.Drawing.Color.Black
        Me.mskIDate.Location = New System.Drawing.Point(519, 39)
        Me.mskIDate.Month = 2
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.PersianDate = "1399/02/26"
        Me.mskIDate.SelectedDate = "1399/02/26"
        Me.mskIDate.ShowLongDateString = true
        Me.mskIDate.Size = New System.Drawing.Size(213, 24)
        Me.mskIDate.TabIndex = 3
        Me.mskIDate.Year = 1399
        '
        'cboDriver
        '
        Me.cboDriver.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cboDriver.FormattingEnabled = true
        Me.cboDriver.Location = New System.Drawing.Point(41, 11)
        Me.cboDriver.Name = "cboDriver"
        Me.cboDriver.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboDriver.Size = New System.Drawing.Size(201, 24)
        Me.cboDriver.TabIndex = 7
        '
        'cboMtID
        '
        Me.cboMtID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMtID.Enabled = false
        Me.cboMtID.FormattingEnabled = true
        Me.cboMtID.Location = New System.Drawing.Point(129, 43)
        Me.cboMtID.Name = "cboMtID"
        Me.cboMtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboMtID.Size = New System.Drawing.Size(113, 24)
        Me.cboMtID.TabIndex = 4
        '
        'nudMtPercent
        '
        Me.nudMtPercent.DecimalPlaces = 2
        Me.nudMtPercent.Enabled = false
        Me.nudMtPercent.Location = New System.Drawing.Point(69, 41)
        Me.nudMtPercent.Maximum = New Decimal(New Integer() {-469762049, -590869294, 5421010, 0})
        Me.nudMtPercent.Name = "nudMtPercent"
        Me.nudMtPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudMtPercent.Size = New System.Drawing.Size(52, 24)
        Me.nudMtPercent.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.Label8.Location = New System.Drawing.Point(12, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "درصد| ريال"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.Label11.Location = New System.Drawing.Point(252, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(34, 14)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "راننده"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.Label3.Location = New System.Drawing.Point(248, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(42, 14)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "بازاریاب"
        '
        'txtCode
        '
        Me.txtCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtCode.Location = New System.Drawing.Point(398, 7)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(50, 24)
        Me.txtCode.TabIndex = 2
        '
        'btnCode
        '
        Me.btnCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnCode.BackColor = System.Drawing.Color.Transparent
        Me.btnCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCode.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCode.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.btnCode.Location = New System.Drawing.Point(368, 7)
        Me.btnCode.Name = "btnCode"
        Me.btnCode.Size = New System.Drawing.Size(26, 24)
        Me.btnCode.TabIndex = 11
        Me.btnCode.TabStop = false
        Me.btnCode.Text = "√"
        Me.ToolTip1.SetToolTip(Me.btnCode, "شماره فاکتور جدید")
        Me.btnCode.UseVisualStyleBackColor = false
        '
        'lblIDate
        '
        Me.lblIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblIDate.AutoSize = true
        Me.lblIDate.BackColor = System.Drawing.Color.Transparent
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblIDate.Location = New System.Drawing.Point(738, 44)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblIDate.Size = New System.Drawing.Size(29, 14)
        Me.lblIDate.TabIndex = 5
        Me.lblIDate.Text = "تاریخ"
        '
        'cboPName
        '
        Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboPName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPName.FormattingEnabled = true
        Me.cboPName.Location = New System.Drawing.Point(556, 8)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPName.Size = New System.Drawing.Size(176, 24)
        Me.cboPName.TabIndex = 0
        '
        'lblCode
        '
        Me.lblCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblCode.AutoSize = true
        Me.lblCode.BackColor = System.Drawing.Color.Transparent
        Me.lblCode.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblCode.Location = New System.Drawing.Point(452, 15)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCode.Size = New System.Drawing.Size(58, 14)
        Me.lblCode.TabIndex = 7
        Me.lblCode.Text = "ش. فاکتور"
        '
        'btnPInsert
        '
        Me.btnPInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnPInsert.BackColor = System.Drawing.Color.Transparent
        Me.btnPInsert.BackgroundImage = CType(resources.GetObject("btnPInsert.BackgroundImage"),System.Drawing.Image)
        Me.btnPInsert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPInsert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPInsert.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnPInsert.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPInsert.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.btnPInsert.Location = New System.Drawing.Point(519, 8)
        Me.btnPInsert.Name = "btnPInsert"
        Me.btnPInsert.Size = New System.Drawing.Size(31, 24)
        Me.btnPInsert.TabIndex = 1
        Me.btnPInsert.TabStop = false
        Me.btnPInsert.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnPInsert, "Insert")
        Me.btnPInsert.UseVisualStyleBackColor = false
        '
        'lblPName
        '
        Me.lblPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblPName.AutoSize = true
        Me.lblPName.BackColor = System.Drawing.Color.Transparent
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblPName.Location = New System.Drawing.Point(736, 13)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(41, 14)
        Me.lblPName.TabIndex = 0
        Me.lblPName.Text = "شخص"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(513, 8)
        Me.txtDescription.MaxLength = 1000
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(230, 24)
        Me.txtDescription.TabIndex = 6
        Me.txtDescription.Visible = false
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblDescription.AutoSize = true
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblDescription.Location = New System.Drawing.Point(746, 13)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(50, 14)
        Me.lblDescription.TabIndex = 9
        Me.lblDescription.Text = "توضیحات"
        Me.lblDescription.Visible = false
        '
        'txtBedBesKol
        '
        Me.txtBedBesKol.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Bold)
        Me.txtBedBesKol.Location = New System.Drawing.Point(12, 8)
        Me.txtBedBesKol.Name = "txtBedBesKol"
        Me.txtBedBesKol.ReadOnly = true
        Me.txtBedBesKol.Size = New System.Drawing.Size(167, 24)
        Me.txtBedBesKol.TabIndex = 17
        Me.txtBedBesKol.TabStop = false
        Me.txtBedBesKol.Text = "0"
        Me.txtBedBesKol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBedBesKol.Visible = false
        '
        'btnApplyFee
        '
        Me.btnApplyFee.BackColor = System.Drawing.Color.Transparent
        Me.btnApplyFee.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnApplyFee.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnApplyFee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplyFee.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.btnApplyFee.Location = New System.Drawing.Point(326, 8)
        Me.btnApplyFee.Name = "btnApplyFee"
        Me.btnApplyFee.Size = New System.Drawing.Size(26, 24)
        Me.btnApplyFee.TabIndex = 0
        Me.btnApplyFee.TabStop = false
        Me.btnApplyFee.Text = "√"
        Me.ToolTip1.SetToolTip(Me.btnApplyFee, "اعمال فی فروش بر روي كليه رديفهاي فاكتور")
        Me.btnApplyFee.UseVisualStyleBackColor = false
        Me.btnApplyFee.Visible = false
        '
        'lblBedBesKol
        '
        Me.lblBedBesKol.AutoSize = true
        Me.lblBedBesKol.BackColor = System.Drawing.Color.Transparent
        Me.lblBedBesKol.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblBedBesKol.Location = New System.Drawing.Point(181, 6)
        Me.lblBedBesKol.Name = "lblBedBesKol"
        Me.lblBedBesKol.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBedBesKol.Size = New System.Drawing.Size(121, 28)
        Me.lblBedBesKol.TabIndex = 3
        Me.lblBedBesKol.Text = "        بدهی کل"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"[با احتساب این فاکتور]"
        Me.lblBedBesKol.Visible = false
        '
        'lblFee
        '
        Me.lblFee.AutoSize = true
        Me.lblFee.BackColor = System.Drawing.Color.Transparent
        Me.lblFee.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblFee.Location = New System.Drawing.Point(364, 9)
        Me.lblFee.Name = "lblFee"
        Me.lblFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFee.Size = New System.Drawing.Size(58, 14)
        Me.lblFee.TabIndex = 3
        Me.lblFee.Text = "في فروش"
        Me.lblFee.Visible = false
        '
        'cboFee
        '
        Me.cboFee.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFee.FormattingEnabled = true
        Me.cboFee.Items.AddRange(New Object() {"في فروش1", "في فروش2", "في فروش3", "في فروش4", "في فروش5"})
        Me.cboFee.Location = New System.Drawing.Point(273, 4)
        Me.cboFee.Name = "cboFee"
        Me.cboFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboFee.Size = New System.Drawing.Size(91, 24)
        Me.cboFee.TabIndex = 1
        Me.cboFee.Visible = false
        '
        'lblBedBes
        '
        Me.lblBedBes.AutoSize = true
        Me.lblBedBes.BackColor = System.Drawing.Color.Transparent
        Me.lblBedBes.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblBedBes.Location = New System.Drawing.Point(625, 12)
        Me.lblBedBes.Name = "lblBedBes"
        Me.lblBedBes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBedBes.Size = New System.Drawing.Size(37, 14)
        Me.lblBedBes.TabIndex = 3
        Me.lblBedBes.Text = "بدهی"
        Me.lblBedBes.Visible = false
        '
        'txtBedBes
        '
        Me.txtBedBes.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Bold)
        Me.txtBedBes.Location = New System.Drawing.Point(441, 8)
        Me.txtBedBes.Name = "txtBedBes"
        Me.txtBedBes.ReadOnly = true
        Me.txtBedBes.Size = New System.Drawing.Size(115, 24)
        Me.txtBedBes.TabIndex = 17
        Me.txtBedBes.TabStop = false
        Me.txtBedBes.Text = "0"
        Me.txtBedBes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBedBes.Visible = false
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(131, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(74, 14)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "وضعيت فاكتور"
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
        Me.mnuUpdateRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mnuUpdateRow.Name = "mnuUpdateRow"
        Me.mnuUpdateRow.ShortcutKeyDisplayString = ""
        Me.mnuUpdateRow.Size = New System.Drawing.Size(153, 22)
        Me.mnuUpdateRow.Text = "اصلاح كالا"
        '
        'mnuRemoveRow
        '
        Me.mnuRemoveRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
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
        Me.pnlBottom.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.pnlBottom.ForeColor = System.Drawing.Color.Black
        Me.pnlBottom.Location = New System.Drawing.Point(0, 597)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Office2003
        Me.pnlBottom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlBottom.Size = New System.Drawing.Size(1247, 124)
        Me.pnlBottom.TabIndex = 3
        Me.pnlBottom.Tag = "1"
        Me.pnlBottom.UsePaletteStyle = true
        '
        'txtPrice2
        '
        Me.txtPrice2.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.txtPrice2.Location = New System.Drawing.Point(719, 9)
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.ReadOnly = true
        Me.txtPrice2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPrice2.Size = New System.Drawing.Size(168, 22)
        Me.txtPrice2.TabIndex = 24
        Me.txtPrice2.TabStop = false
        Me.txtPrice2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPrice2.Visible = false
        '
        'chkPrice2
        '
        Me.chkPrice2.AutoSize = true
        Me.chkPrice2.BackColor = System.Drawing.Color.Transparent
        Me.chkPrice2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrice2.Location = New System.Drawing.Point(893, 11)
        Me.chkPrice2.Name = "chkPrice2"
        Me.chkPrice2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPrice2.Size = New System.Drawing.Size(75, 18)
        Me.chkPrice2.TabIndex = 23
        Me.chkPrice2.Text = "قیمت دوم"
        Me.chkPrice2.UseVisualStyleBackColor = false
        '
        'lblForbtnPosTerminal
        '
        Me.lblForbtnPosTerminal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.lblForbtnPosTerminal.AutoSize = True
        Me.lblForbtnPosTerminal.ForeColor = System.Drawing.Color.Maroon
        Me.lblForbtnPosTerminal.Location = New System.Drawing.Point(290, 47)
        Me.lblForbtnPosTerminal.Name = "lblForbtnPosTerminal"
        Me.lblForbtnPosTerminal.Size = New System.Drawing.Size(72, 14)
        Me.lblForbtnPosTerminal.TabIndex = 20
        Me.lblForbtnPosTerminal.Text = "کارتخوان F11"
        '
        'lblForbtnCredit
        '
        Me.lblForbtnCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.lblForbtnCredit.AutoSize = True
        Me.lblForbtnCredit.ForeColor = System.Drawing.Color.Maroon
        Me.lblForbtnCredit.Location = New System.Drawing.Point(409, 47)
        Me.lblForbtnCredit.Name = "lblForbtnCredit"
        Me.lblForbtnCredit.Size = New System.Drawing.Size(60, 14)
        Me.lblForbtnCredit.TabIndex = 20
        Me.lblForbtnCredit.Text = "اعتباری F9"
        '
        'lblForbtnCash
        '
        Me.lblForbtnCash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.lblForbtnCash.AutoSize = True
        Me.lblForbtnCash.ForeColor = System.Drawing.Color.Maroon
        Me.lblForbtnCash.Location = New System.Drawing.Point(504, 47)
        Me.lblForbtnCash.Name = "lblForbtnCash"
        Me.lblForbtnCash.Size = New System.Drawing.Size(50, 14)
        Me.lblForbtnCash.TabIndex = 20
        Me.lblForbtnCash.Text = "نقدی F8"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.Label10.Location = New System.Drawing.Point(971, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label10.Size = New System.Drawing.Size(101, 26)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "F2 : اصلاح شخص"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPDetails
        '
        Me.lblPDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.lblPDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPDetails.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblPDetails.Location = New System.Drawing.Point(971, 91)
        Me.lblPDetails.Name = "lblPDetails"
        Me.lblPDetails.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPDetails.Size = New System.Drawing.Size(101, 26)
        Me.lblPDetails.TabIndex = 19
        Me.lblPDetails.Text = "F6 : دفتر تفصیلی"
        Me.lblPDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWTax
        '
        Me.lblWTax.AutoSize = true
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
        Me.lblWDiscount.AutoSize = true
        Me.lblWDiscount.BackColor = System.Drawing.Color.Transparent
        Me.lblWDiscount.Location = New System.Drawing.Point(640, 13)
        Me.lblWDiscount.Name = "lblWDiscount"
        Me.lblWDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblWDiscount.Size = New System.Drawing.Size(74, 14)
        Me.lblWDiscount.TabIndex = 17
        Me.lblWDiscount.Text = "جمع تخفیفات"
        Me.lblWDiscount.Visible = false
        '
        'btnBHIn
        '
        Me.btnBHIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnBHIn.BackgroundImage = My.Resources.Resources._195_48
        Me.btnBHIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBHIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBHIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBHIn.Location = New System.Drawing.Point(281, 69)
        Me.btnBHIn.Name = "btnBHIn"
        Me.btnBHIn.Size = New System.Drawing.Size(90, 49)
        Me.btnBHIn.TabIndex = 13
        Me.btnBHIn.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip1.SetToolTip(Me.btnBHIn, "کارتخوان F11")
        Me.btnBHIn.UseVisualStyleBackColor = false
        '
        'gbxStatus
        '
        Me.gbxStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gbxStatus.BackColor = System.Drawing.Color.Transparent
        Me.gbxStatus.Controls.Add(Me.Label9)
        Me.gbxStatus.Controls.Add(Me.rdbTemporary)
        Me.gbxStatus.Controls.Add(Me.rdbPermanent)
        Me.gbxStatus.Location = New System.Drawing.Point(1012, -2)
        Me.gbxStatus.Name = "gbxStatus"
        Me.gbxStatus.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxStatus.Size = New System.Drawing.Size(207, 39)
        Me.gbxStatus.TabIndex = 0
        Me.gbxStatus.TabStop = false
        '
        'rdbTemporary
        '
        Me.rdbTemporary.AutoSize = true
        Me.rdbTemporary.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbTemporary.Location = New System.Drawing.Point(3, 13)
        Me.rdbTemporary.Name = "rdbTemporary"
        Me.rdbTemporary.Size = New System.Drawing.Size(52, 18)
        Me.rdbTemporary.TabIndex = 0
        Me.rdbTemporary.Text = "موقت"
        Me.rdbTemporary.UseVisualStyleBackColor = true
        '
        'rdbPermanent
        '
        Me.rdbPermanent.AutoSize = true
        Me.rdbPermanent.Checked = true
        Me.rdbPermanent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbPermanent.Location = New System.Drawing.Point(65, 13)
        Me.rdbPermanent.Name = "rdbPermanent"
        Me.rdbPermanent.Size = New System.Drawing.Size(56, 18)
        Me.rdbPermanent.TabIndex = 1
        Me.rdbPermanent.TabStop = true
        Me.rdbPermanent.Text = "قطعي"
        Me.rdbPermanent.UseVisualStyleBackColor = true
        '
        'txtWTax
        '
        Me.txtWTax.Font = New System.Drawing.Font("Tahoma", 9!)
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
        Me.txtWDiscount.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.txtWDiscount.Location = New System.Drawing.Point(524, 9)
        Me.txtWDiscount.Name = "txtWDiscount"
        Me.txtWDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtWDiscount.Size = New System.Drawing.Size(111, 22)
        Me.txtWDiscount.TabIndex = 2
        Me.txtWDiscount.Text = "0"
        Me.txtWDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWDiscount.Visible = false
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = true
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
        Me.rdbSelectedRows.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.rdbSelectedRows.AutoSize = true
        Me.rdbSelectedRows.BackColor = System.Drawing.Color.Transparent
        Me.rdbSelectedRows.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbSelectedRows.Enabled = false
        Me.rdbSelectedRows.Location = New System.Drawing.Point(1068, 102)
        Me.rdbSelectedRows.Name = "rdbSelectedRows"
        Me.rdbSelectedRows.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbSelectedRows.Size = New System.Drawing.Size(130, 18)
        Me.rdbSelectedRows.TabIndex = 8
        Me.rdbSelectedRows.Text = "رديفهاي انتخاب شده"
        Me.rdbSelectedRows.UseVisualStyleBackColor = false
        Me.rdbSelectedRows.Visible = false
        '
        'rdbAllRows
        '
        Me.rdbAllRows.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.rdbAllRows.AutoSize = true
        Me.rdbAllRows.BackColor = System.Drawing.Color.Transparent
        Me.rdbAllRows.Checked = true
        Me.rdbAllRows.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbAllRows.Enabled = false
        Me.rdbAllRows.Location = New System.Drawing.Point(1107, 79)
        Me.rdbAllRows.Name = "rdbAllRows"
        Me.rdbAllRows.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbAllRows.Size = New System.Drawing.Size(91, 18)
        Me.rdbAllRows.TabIndex = 7
        Me.rdbAllRows.TabStop = true
        Me.rdbAllRows.Text = "همه ردیف ها"
        Me.rdbAllRows.UseVisualStyleBackColor = false
        Me.rdbAllRows.Visible = false
        '
        'chkPrint
        '
        Me.chkPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.chkPrint.AutoSize = true
        Me.chkPrint.BackColor = System.Drawing.Color.Transparent
        Me.chkPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrint.Location = New System.Drawing.Point(1153, 57)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPrint.Size = New System.Drawing.Size(80, 18)
        Me.chkPrint.TabIndex = 6
        Me.chkPrint.Text = "چاپ فاکتور"
        Me.chkPrint.UseVisualStyleBackColor = false
        '
        'lblSum
        '
        Me.lblSum.AutoSize = true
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
        Me.btnCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnCredit.BackgroundImage = My.Resources.Resources._34_48
        Me.btnCredit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCredit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCredit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCredit.Location = New System.Drawing.Point(382, 69)
        Me.btnCredit.Name = "btnCredit"
        Me.btnCredit.Size = New System.Drawing.Size(95, 49)
        Me.btnCredit.TabIndex = 12
        Me.btnCredit.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.btnCredit, "اعتباری F9")
        Me.btnCredit.UseVisualStyleBackColor = false
        '
        'btnPayment
        '
        Me.btnPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnPayment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPayment.Location = New System.Drawing.Point(112, 68)
        Me.btnPayment.Name = "btnPayment"
        Me.btnPayment.Size = New System.Drawing.Size(108, 49)
        Me.btnPayment.TabIndex = 14
        Me.btnPayment.Text = "پیشرفته"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"F12"
        Me.ToolTip1.SetToolTip(Me.btnPayment, "پیشرفته F12")
        Me.btnPayment.UseVisualStyleBackColor = True
        '
        'txtTotal
        '
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTotal.Location = New System.Drawing.Point(409, 9)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = true
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(57, 22)
        Me.txtTotal.TabIndex = 3
        Me.txtTotal.TabStop = false
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSum
        '
        Me.txtSum.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtSum.Location = New System.Drawing.Point(11, 9)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = true
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSum.Size = New System.Drawing.Size(168, 22)
        Me.txtSum.TabIndex = 5
        Me.txtSum.TabStop = false
        Me.txtSum.Text = "0"
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(8, 68)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 49)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(1165, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(87, 14)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "سریال چک پول:"
        Me.Label1.Visible = false
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtSerialNo.BackColor = System.Drawing.Color.White
        Me.txtSerialNo.Location = New System.Drawing.Point(1018, 118)
        Me.txtSerialNo.MaxLength = 30
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSerialNo.Size = New System.Drawing.Size(141, 22)
        Me.txtSerialNo.TabIndex = 9
        Me.txtSerialNo.Visible = false
        '
        'txtSanadID
        '
        Me.txtSanadID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtSanadID.Location = New System.Drawing.Point(614, 120)
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.ReadOnly = true
        Me.txtSanadID.Size = New System.Drawing.Size(36, 22)
        Me.txtSanadID.TabIndex = 8
        Me.txtSanadID.Text = "0"
        Me.txtSanadID.Visible = false
        '
        'txtIVID
        '
        Me.txtIVID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtIVID.Location = New System.Drawing.Point(656, 120)
        Me.txtIVID.Name = "txtIVID"
        Me.txtIVID.ReadOnly = true
        Me.txtIVID.Size = New System.Drawing.Size(36, 22)
        Me.txtIVID.TabIndex = 9
        Me.txtIVID.Text = "0"
        Me.txtIVID.Visible = false
        '
        'pnlCash
        '
        Me.pnlCash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.pnlCash.Controls.Add(Me.txtPureSum)
        Me.pnlCash.Controls.Add(Me.txtDiscountAmount)
        Me.pnlCash.Controls.Add(Me.lblDiscountAmount)
        Me.pnlCash.Controls.Add(Me.btnCash)
        Me.pnlCash.Controls.Add(Me.cboCName)
        Me.pnlCash.Controls.Add(Me.lblCName)
        Me.pnlCash.Location = New System.Drawing.Point(483, 64)
        Me.pnlCash.Name = "pnlCash"
        Me.pnlCash.Size = New System.Drawing.Size(455, 57)
        Me.pnlCash.TabIndex = 18
        '
        'txtPureSum
        '
        Me.txtPureSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtPureSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPureSum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.txtPureSum.Location = New System.Drawing.Point(144, 3)
        Me.txtPureSum.Name = "txtPureSum"
        Me.txtPureSum.ReadOnly = true
        Me.txtPureSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPureSum.Size = New System.Drawing.Size(148, 22)
        Me.txtPureSum.TabIndex = 1
        Me.txtPureSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPureSum.Visible = false
        '
        'txtDiscountAmount
        '
        Me.txtDiscountAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtDiscountAmount.Location = New System.Drawing.Point(298, 3)
        Me.txtDiscountAmount.Name = "txtDiscountAmount"
        Me.txtDiscountAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDiscountAmount.Size = New System.Drawing.Size(111, 22)
        Me.txtDiscountAmount.TabIndex = 1
        Me.txtDiscountAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDiscountAmount.Visible = false
        '
        'lblDiscountAmount
        '
        Me.lblDiscountAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblDiscountAmount.AutoSize = true
        Me.lblDiscountAmount.Location = New System.Drawing.Point(412, 7)
        Me.lblDiscountAmount.Name = "lblDiscountAmount"
        Me.lblDiscountAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDiscountAmount.Size = New System.Drawing.Size(39, 14)
        Me.lblDiscountAmount.TabIndex = 0
        Me.lblDiscountAmount.Text = "تخفیف"
        Me.lblDiscountAmount.Visible = false
        '
        'btnCash
        '
        Me.btnCash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnCash.BackgroundImage = CType(resources.GetObject("btnCash.BackgroundImage"),System.Drawing.Image)
        Me.btnCash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCash.Location = New System.Drawing.Point(3, 4)
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(93, 49)
        Me.btnCash.TabIndex = 4
        Me.btnCash.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.btnCash, "نقدی F8")
        Me.btnCash.UseVisualStyleBackColor = false
        '
        'cboCName
        '
        Me.cboCName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboCName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCName.FormattingEnabled = true
        Me.cboCName.Location = New System.Drawing.Point(298, 30)
        Me.cboCName.Name = "cboCName"
        Me.cboCName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboCName.Size = New System.Drawing.Size(111, 22)
        Me.cboCName.TabIndex = 3
        '
        'lblCName
        '
        Me.lblCName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblCName.AutoSize = true
        Me.lblCName.Location = New System.Drawing.Point(410, 34)
        Me.lblCName.Name = "lblCName"
        Me.lblCName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCName.Size = New System.Drawing.Size(42, 14)
        Me.lblCName.TabIndex = 2
        Me.lblCName.Text = "صندوق"
        '
        'chkBnf
        '
        Me.chkBnf.AutoSize = true
        Me.chkBnf.BackColor = System.Drawing.Color.Transparent
        Me.chkBnf.Checked = true
        Me.chkBnf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBnf.Location = New System.Drawing.Point(288, 9)
        Me.chkBnf.Name = "chkBnf"
        Me.chkBnf.Size = New System.Drawing.Size(58, 17)
        Me.chkBnf.TabIndex = 15
        Me.chkBnf.Text = "chkBnf"
        Me.chkBnf.UseVisualStyleBackColor = false
        Me.chkBnf.Visible = false
        '
        'pnlInsert
        '
        Me.pnlInsert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlInsert.BackColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
        Me.pnlInsert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInsert.Controls.Add(Me.btnGUpdate)
        Me.pnlInsert.Controls.Add(Me.pnlIBottom)
        Me.pnlInsert.Controls.Add(Me.CmbCurrency)
        Me.pnlInsert.Controls.Add(Me.PictureBox1)
        Me.pnlInsert.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlInsert.Controls.Add(Me.txtOft)
        Me.pnlInsert.Controls.Add(Me.btnUpdateFi)
        Me.pnlInsert.Controls.Add(Me.btnApplyDiscount)
        Me.pnlInsert.Controls.Add(Me.txtDiscount)
        Me.pnlInsert.Controls.Add(Me.cboGName)
        Me.pnlInsert.Controls.Add(Me.txtGCode)
        Me.pnlInsert.Controls.Add(Me.btnOut)
        Me.pnlInsert.Controls.Add(Me.btnIn)
        Me.pnlInsert.Controls.Add(Me.btnGInsert)
        Me.pnlInsert.Controls.Add(Me.lblFi)
        Me.pnlInsert.Controls.Add(Me.lblOft)
        Me.pnlInsert.Controls.Add(Me.txtTedad)
        Me.pnlInsert.Controls.Add(Me.lblTedad)
        Me.pnlInsert.Controls.Add(Me.Label7)
        Me.pnlInsert.Controls.Add(Me.lblGName)
        Me.pnlInsert.Controls.Add(Me.cboDType)
        Me.pnlInsert.Controls.Add(Me.cboUnit)
        Me.pnlInsert.Controls.Add(Me.cboFi)
        Me.pnlInsert.Controls.Add(Me.txtAmount)
        Me.pnlInsert.Controls.Add(Me.Label6)
        Me.pnlInsert.Controls.Add(Me.chkDiscount)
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
        Me.pnlInsert.Controls.Add(Me.Chkcurrency)
        Me.pnlInsert.Controls.Add(Me.pnlProp1)
        Me.pnlInsert.Controls.Add(Me.btnCalc)
        Me.pnlInsert.Controls.Add(Me.chkTaxCalc)
        Me.pnlInsert.Controls.Add(Me.btnQuantity)
        Me.pnlInsert.Controls.Add(Me.pnlProp5)
        Me.pnlInsert.Controls.Add(Me.pnlProp4)
        Me.pnlInsert.Controls.Add(Me.pnlProp6)
        Me.pnlInsert.Controls.Add(Me.pnlProp2)
        Me.pnlInsert.Controls.Add(Me.pnlProp3)
        Me.pnlInsert.Controls.Add(Me.cboSName)
        Me.pnlInsert.Controls.Add(Me.cboPtName)
        Me.pnlInsert.Controls.Add(Me.lblPtName)
        Me.pnlInsert.Controls.Add(Me.lblSName)
        Me.pnlInsert.Font = New System.Drawing.Font("Tahoma", 10!)
        Me.pnlInsert.Location = New System.Drawing.Point(0, 71)
        Me.pnlInsert.MinimumSize = New System.Drawing.Size(811, 145)
        Me.pnlInsert.Name = "pnlInsert"
        Me.pnlInsert.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Office2003
        Me.pnlInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlInsert.Size = New System.Drawing.Size(811, 176)
        Me.pnlInsert.TabIndex = 1
        Me.pnlInsert.UsePaletteStyle = true
        '
        'btnGUpdate
        '
        Me.btnGUpdate.BackColor = System.Drawing.Color.Black
        Me.btnGUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGUpdate.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.btnGUpdate.ForeColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnGUpdate.Location = New System.Drawing.Point(431, 3)
        Me.btnGUpdate.Name = "btnGUpdate"
        Me.btnGUpdate.Size = New System.Drawing.Size(94, 30)
        Me.btnGUpdate.TabIndex = 11
        Me.btnGUpdate.TabStop = false
        Me.btnGUpdate.Text = "اصلاح کالا F7"
        Me.btnGUpdate.UseVisualStyleBackColor = false
        '
        'pnlIBottom
        '
        Me.pnlIBottom.BackColor = System.Drawing.Color.Transparent
        Me.pnlIBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIBottom.Controls.Add(Me.Label2)
        Me.pnlIBottom.Controls.Add(Me.btnImport)
        Me.pnlIBottom.Controls.Add(Me.chkSimilar)
        Me.pnlIBottom.Controls.Add(Me.txtGSDescription)
        Me.pnlIBottom.Controls.Add(Me.btnCancel)
        Me.pnlIBottom.Controls.Add(Me.btnOK)
        Me.pnlIBottom.Controls.Add(Me.txtInvNo)
        Me.pnlIBottom.Controls.Add(Me.lblInvNo)
        Me.pnlIBottom.Controls.Add(Me.chkBnf)
        Me.pnlIBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlIBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.pnlIBottom.Location = New System.Drawing.Point(0, 118)
        Me.pnlIBottom.Name = "pnlIBottom"
        Me.pnlIBottom.PaletteMode = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Office2003
        Me.pnlIBottom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlIBottom.Size = New System.Drawing.Size(809, 56)
        Me.pnlIBottom.TabIndex = 13
        Me.pnlIBottom.UsePaletteStyle = false
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10!)
        Me.Label2.Location = New System.Drawing.Point(731, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(75, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "تـوضـيـحـات"
        '
        'btnImport
        '
        Me.btnImport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImport.BackgroundImage = CType(resources.GetObject("btnImport.BackgroundImage"),System.Drawing.Image)
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImport.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.ForeColor = System.Drawing.Color.Black
        Me.btnImport.Location = New System.Drawing.Point(213, 1)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(68, 49)
        Me.btnImport.TabIndex = 2
        Me.btnImport.TabStop = false
        Me.btnImport.UseVisualStyleBackColor = false
        '
        'chkSimilar
        '
        Me.chkSimilar.AutoSize = true
        Me.chkSimilar.BackColor = System.Drawing.Color.Transparent
        Me.chkSimilar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSimilar.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.chkSimilar.Location = New System.Drawing.Point(361, 8)
        Me.chkSimilar.Name = "chkSimilar"
        Me.chkSimilar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkSimilar.Size = New System.Drawing.Size(158, 18)
        Me.chkSimilar.TabIndex = 1
        Me.chkSimilar.TabStop = false
        Me.chkSimilar.Text = "افزودن ردیف به ازای هرکالا"
        Me.chkSimilar.UseVisualStyleBackColor = false
        '
        'txtGSDescription
        '
        Me.txtGSDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtGSDescription.ForeColor = System.Drawing.Color.Black
        Me.txtGSDescription.Location = New System.Drawing.Point(555, 5)
        Me.txtGSDescription.MaxLength = 100
        Me.txtGSDescription.Name = "txtGSDescription"
        Me.txtGSDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGSDescription.Size = New System.Drawing.Size(165, 21)
        Me.txtGSDescription.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.btnCancel.Location = New System.Drawing.Point(6, 1)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(93, 50)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.btnOK.Location = New System.Drawing.Point(105, 2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(103, 50)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtInvNo
        '
        Me.txtInvNo.ForeColor = System.Drawing.Color.Black
        Me.txtInvNo.Location = New System.Drawing.Point(373, 30)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtInvNo.Size = New System.Drawing.Size(78, 21)
        Me.txtInvNo.TabIndex = 7
        Me.txtInvNo.TabStop = false
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtInvNo.Visible = false
        '
        'lblInvNo
        '
        Me.lblInvNo.AutoSize = true
        Me.lblInvNo.BackColor = System.Drawing.Color.Transparent
        Me.lblInvNo.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblInvNo.Location = New System.Drawing.Point(454, 33)
        Me.lblInvNo.Name = "lblInvNo"
        Me.lblInvNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblInvNo.Size = New System.Drawing.Size(58, 14)
        Me.lblInvNo.TabIndex = 3
        Me.lblInvNo.Text = "ش. فاكتور"
        Me.lblInvNo.Visible = false
        '
        'CmbCurrency
        '
        Me.CmbCurrency.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.Enabled = false
        Me.CmbCurrency.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmbCurrency.FormattingEnabled = true
        Me.CmbCurrency.Location = New System.Drawing.Point(430, 97)
        Me.CmbCurrency.Name = "CmbCurrency"
        Me.CmbCurrency.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CmbCurrency.Size = New System.Drawing.Size(0, 24)
        Me.CmbCurrency.TabIndex = 71
        Me.CmbCurrency.Visible = false
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(230, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(108, 77)
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = false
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
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtSumTedad.BackColor = System.Drawing.Color.AliceBlue
        Me.txtSumTedad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.txtSumTedad.ForeColor = System.Drawing.Color.Black
        Me.txtSumTedad.Location = New System.Drawing.Point(99, 24)
        Me.txtSumTedad.Name = "txtSumTedad"
        Me.txtSumTedad.ReadOnly = true
        Me.txtSumTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSumTedad.Size = New System.Drawing.Size(109, 23)
        Me.txtSumTedad.TabIndex = 47
        Me.txtSumTedad.TabStop = false
        Me.txtSumTedad.Text = "0"
        Me.txtSumTedad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLastFee
        '
        Me.txtLastFee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtLastFee.BackColor = System.Drawing.Color.AliceBlue
        Me.txtLastFee.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.txtLastFee.ForeColor = System.Drawing.Color.Black
        Me.txtLastFee.Location = New System.Drawing.Point(4, 24)
        Me.txtLastFee.Name = "txtLastFee"
        Me.txtLastFee.ReadOnly = true
        Me.txtLastFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtLastFee.Size = New System.Drawing.Size(88, 23)
        Me.txtLastFee.TabIndex = 47
        Me.txtLastFee.TabStop = false
        Me.txtLastFee.Text = "0"
        Me.txtLastFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLastFee
        '
        Me.lblLastFee.AutoSize = true
        Me.lblLastFee.BackColor = System.Drawing.Color.Transparent
        Me.lblLastFee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLastFee.Font = New System.Drawing.Font("B Yekan", 9!)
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
        Me.Label5.Font = New System.Drawing.Font("B Yekan", 9!)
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
        Me.txtOft.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.txtOft.ForeColor = System.Drawing.Color.Black
        Me.txtOft.Location = New System.Drawing.Point(340, 8)
        Me.txtOft.Name = "txtOft"
        Me.txtOft.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOft.Size = New System.Drawing.Size(96, 26)
        Me.txtOft.TabIndex = 3
        Me.txtOft.Visible = false
        '
        'btnUpdateFi
        '
        Me.btnUpdateFi.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdateFi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdateFi.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnUpdateFi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdateFi.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.btnUpdateFi.Location = New System.Drawing.Point(555, 45)
        Me.btnUpdateFi.Name = "btnUpdateFi"
        Me.btnUpdateFi.Size = New System.Drawing.Size(22, 27)
        Me.btnUpdateFi.TabIndex = 0
        Me.btnUpdateFi.TabStop = false
        Me.btnUpdateFi.Text = "√"
        Me.ToolTip1.SetToolTip(Me.btnUpdateFi, "به روز کردن قیمت")
        Me.btnUpdateFi.UseVisualStyleBackColor = false
        Me.btnUpdateFi.Visible = false
        '
        'btnApplyDiscount
        '
        Me.btnApplyDiscount.BackColor = System.Drawing.Color.Transparent
        Me.btnApplyDiscount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnApplyDiscount.Enabled = false
        Me.btnApplyDiscount.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.btnApplyDiscount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplyDiscount.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.btnApplyDiscount.Location = New System.Drawing.Point(556, 81)
        Me.btnApplyDiscount.Name = "btnApplyDiscount"
        Me.btnApplyDiscount.Size = New System.Drawing.Size(23, 27)
        Me.btnApplyDiscount.TabIndex = 0
        Me.btnApplyDiscount.TabStop = false
        Me.btnApplyDiscount.Text = "√"
        Me.ToolTip1.SetToolTip(Me.btnApplyDiscount, "اعمال تخفيف بر روي كليه رديفهاي فاكتور")
        Me.btnApplyDiscount.UseVisualStyleBackColor = false
        '
        'txtDiscount
        '
        Me.txtDiscount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtDiscount.Enabled = false
        Me.txtDiscount.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.txtDiscount.ForeColor = System.Drawing.Color.Black
        Me.txtDiscount.Location = New System.Drawing.Point(649, 80)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDiscount.Size = New System.Drawing.Size(79, 26)
        Me.txtDiscount.TabIndex = 4
        '
        'cboGName
        '
        Me.cboGName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboGName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboGName.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboGName.Location = New System.Drawing.Point(624, 12)
        Me.cboGName.Name = "cboGName"
        Me.cboGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboGName.Size = New System.Drawing.Size(127, 26)
        Me.cboGName.TabIndex = 0
        '
        'txtGCode
        '
        Me.txtGCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGCode.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.txtGCode.Location = New System.Drawing.Point(564, 9)
        Me.txtGCode.Name = "txtGCode"
        Me.txtGCode.ReadOnly = true
        Me.txtGCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGCode.Size = New System.Drawing.Size(51, 26)
        Me.txtGCode.TabIndex = 47
        Me.txtGCode.TabStop = false
        Me.txtGCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnOut
        '
        Me.btnOut.BackColor = System.Drawing.Color.Transparent
        Me.btnOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.btnOut.Location = New System.Drawing.Point(87, 57)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(82, 25)
        Me.btnOut.TabIndex = 13
        Me.btnOut.TabStop = false
        Me.btnOut.Text = "F4 فروش ها"
        Me.btnOut.UseVisualStyleBackColor = false
        '
        'btnIn
        '
        Me.btnIn.BackColor = System.Drawing.Color.Transparent
        Me.btnIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIn.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.btnIn.Location = New System.Drawing.Point(11, 57)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(74, 25)
        Me.btnIn.TabIndex = 12
        Me.btnIn.TabStop = false
        Me.btnIn.Text = "F3  خريدها"
        Me.btnIn.UseVisualStyleBackColor = false
        '
        'btnGInsert
        '
        Me.btnGInsert.BackColor = System.Drawing.Color.Black
        Me.btnGInsert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGInsert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGInsert.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnGInsert.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGInsert.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.btnGInsert.ForeColor = System.Drawing.Color.White
        Me.btnGInsert.Location = New System.Drawing.Point(533, 9)
        Me.btnGInsert.Name = "btnGInsert"
        Me.btnGInsert.Size = New System.Drawing.Size(28, 26)
        Me.btnGInsert.TabIndex = 1
        Me.btnGInsert.TabStop = false
        Me.btnGInsert.Text = "+"
        Me.btnGInsert.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnGInsert, "F1")
        Me.btnGInsert.UseVisualStyleBackColor = false
        '
        'lblFi
        '
        Me.lblFi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblFi.AutoSize = true
        Me.lblFi.BackColor = System.Drawing.Color.Transparent
        Me.lblFi.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.lblFi.Location = New System.Drawing.Point(758, 56)
        Me.lblFi.Name = "lblFi"
        Me.lblFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFi.Size = New System.Drawing.Size(42, 18)
        Me.lblFi.TabIndex = 5
        Me.lblFi.Text = "قیمت"
        '
        'lblOft
        '
        Me.lblOft.AutoSize = true
        Me.lblOft.BackColor = System.Drawing.Color.Transparent
        Me.lblOft.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.lblOft.Location = New System.Drawing.Point(465, 16)
        Me.lblOft.Name = "lblOft"
        Me.lblOft.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblOft.Size = New System.Drawing.Size(32, 18)
        Me.lblOft.TabIndex = 10
        Me.lblOft.Text = "افت"
        Me.lblOft.Visible = false
        '
        'txtTedad
        '
        Me.txtTedad.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.txtTedad.ForeColor = System.Drawing.Color.Black
        Me.txtTedad.Location = New System.Drawing.Point(399, 44)
        Me.txtTedad.Name = "txtTedad"
        Me.txtTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTedad.Size = New System.Drawing.Size(62, 26)
        Me.txtTedad.TabIndex = 2
        '
        'lblTedad
        '
        Me.lblTedad.AutoSize = true
        Me.lblTedad.BackColor = System.Drawing.Color.Transparent
        Me.lblTedad.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.lblTedad.Location = New System.Drawing.Point(467, 49)
        Me.lblTedad.Name = "lblTedad"
        Me.lblTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTedad.Size = New System.Drawing.Size(41, 18)
        Me.lblTedad.TabIndex = 7
        Me.lblTedad.Text = "مقدار"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.Label7.Location = New System.Drawing.Point(676, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(48, 18)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "کد کالا"
        Me.Label7.Visible = false
        '
        'lblGName
        '
        Me.lblGName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblGName.AutoSize = true
        Me.lblGName.BackColor = System.Drawing.Color.Transparent
        Me.lblGName.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.lblGName.Location = New System.Drawing.Point(773, 20)
        Me.lblGName.Name = "lblGName"
        Me.lblGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblGName.Size = New System.Drawing.Size(28, 18)
        Me.lblGName.TabIndex = 0
        Me.lblGName.Text = "کالا"
        '
        'cboDType
        '
        Me.cboDType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDType.Enabled = false
        Me.cboDType.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboDType.FormattingEnabled = true
        Me.cboDType.Items.AddRange(New Object() {"درصد", "ريال"})
        Me.cboDType.Location = New System.Drawing.Point(587, 82)
        Me.cboDType.Name = "cboDType"
        Me.cboDType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboDType.Size = New System.Drawing.Size(58, 26)
        Me.cboDType.TabIndex = 10
        Me.cboDType.TabStop = false
        '
        'cboUnit
        '
        Me.cboUnit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboUnit.FormattingEnabled = true
        Me.cboUnit.Location = New System.Drawing.Point(350, 45)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboUnit.Size = New System.Drawing.Size(43, 26)
        Me.cboUnit.TabIndex = 3
        '
        'cboFi
        '
        Me.cboFi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboFi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFi.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboFi.ForeColor = System.Drawing.Color.Black
        Me.cboFi.FormattingEnabled = true
        Me.cboFi.Location = New System.Drawing.Point(587, 44)
        Me.cboFi.Name = "cboFi"
        Me.cboFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboFi.Size = New System.Drawing.Size(163, 26)
        Me.cboFi.TabIndex = 1
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.Color.Black
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.txtAmount.ForeColor = System.Drawing.Color.Yellow
        Me.txtAmount.Location = New System.Drawing.Point(11, 86)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = true
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(167, 25)
        Me.txtAmount.TabIndex = 14
        Me.txtAmount.TabStop = false
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.Label6.Location = New System.Drawing.Point(180, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(53, 14)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "قيمت كل"
        '
        'chkDiscount
        '
        Me.chkDiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.chkDiscount.AutoSize = true
        Me.chkDiscount.BackColor = System.Drawing.Color.Transparent
        Me.chkDiscount.Checked = true
        Me.chkDiscount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDiscount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDiscount.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.chkDiscount.Location = New System.Drawing.Point(731, 86)
        Me.chkDiscount.Name = "chkDiscount"
        Me.chkDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkDiscount.Size = New System.Drawing.Size(68, 22)
        Me.chkDiscount.TabIndex = 8
        Me.chkDiscount.TabStop = false
        Me.chkDiscount.Text = "تخفیف"
        Me.chkDiscount.UseVisualStyleBackColor = false
        '
        'txtIVHID
        '
        Me.txtIVHID.Location = New System.Drawing.Point(590, 75)
        Me.txtIVHID.Name = "txtIVHID"
        Me.txtIVHID.Size = New System.Drawing.Size(22, 24)
        Me.txtIVHID.TabIndex = 24
        Me.txtIVHID.Text = "0"
        Me.txtIVHID.Visible = false
        '
        'txtOldProp1
        '
        Me.txtOldProp1.Location = New System.Drawing.Point(432, 75)
        Me.txtOldProp1.Name = "txtOldProp1"
        Me.txtOldProp1.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp1.TabIndex = 25
        Me.txtOldProp1.Visible = false
        '
        'txtOldProp4
        '
        Me.txtOldProp4.Location = New System.Drawing.Point(402, 75)
        Me.txtOldProp4.Name = "txtOldProp4"
        Me.txtOldProp4.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp4.TabIndex = 25
        Me.txtOldProp4.Visible = false
        '
        'txtOldSID
        '
        Me.txtOldSID.Location = New System.Drawing.Point(443, 75)
        Me.txtOldSID.Name = "txtOldSID"
        Me.txtOldSID.Size = New System.Drawing.Size(19, 24)
        Me.txtOldSID.TabIndex = 25
        Me.txtOldSID.Text = "0"
        Me.txtOldSID.Visible = false
        '
        'txtOldProp5
        '
        Me.txtOldProp5.Location = New System.Drawing.Point(392, 75)
        Me.txtOldProp5.Name = "txtOldProp5"
        Me.txtOldProp5.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp5.TabIndex = 26
        Me.txtOldProp5.Visible = false
        '
        'txtOldProp2
        '
        Me.txtOldProp2.Location = New System.Drawing.Point(422, 75)
        Me.txtOldProp2.Name = "txtOldProp2"
        Me.txtOldProp2.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp2.TabIndex = 24
        Me.txtOldProp2.Visible = false
        '
        'txtOldProp6
        '
        Me.txtOldProp6.Location = New System.Drawing.Point(382, 75)
        Me.txtOldProp6.Name = "txtOldProp6"
        Me.txtOldProp6.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp6.TabIndex = 26
        Me.txtOldProp6.Visible = false
        '
        'txtOldProp3
        '
        Me.txtOldProp3.Location = New System.Drawing.Point(412, 75)
        Me.txtOldProp3.Name = "txtOldProp3"
        Me.txtOldProp3.Size = New System.Drawing.Size(10, 24)
        Me.txtOldProp3.TabIndex = 24
        Me.txtOldProp3.Visible = false
        '
        'mskOldIDate
        '
        Me.mskOldIDate.BackColor = System.Drawing.Color.White
        Me.mskOldIDate.BorderColor = System.Drawing.Color.Black
        Me.mskOldIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Blue
        Me.mskOldIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.mskOldIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskOldIDate.Day = 26
        Me.mskOldIDate.EmptyPersianDate = ""
        Me.mskOldIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.mskOldIDate.Location = New System.Drawing.Point(373, 77)
        Me.mskOldIDate.Month = 2
        Me.mskOldIDate.Name = "mskOldIDate"
        Me.mskOldIDate.PersianDate = "1399/02/26"
        Me.mskOldIDate.SelectedDate = "1399/02/26"
        Me.mskOldIDate.ShowLongDateString = true
        Me.mskOldIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskOldIDate.TabIndex = 27
        Me.mskOldIDate.Visible = false
        Me.mskOldIDate.Year = 1399
        '
        'txtGGName
        '
        Me.txtGGName.Location = New System.Drawing.Point(614, 74)
        Me.txtGGName.Name = "txtGGName"
        Me.txtGGName.Size = New System.Drawing.Size(22, 24)
        Me.txtGGName.TabIndex = 51
        Me.txtGGName.Visible = false
        '
        'Chkcurrency
        '
        Me.Chkcurrency.AutoSize = true
        Me.Chkcurrency.BackColor = System.Drawing.Color.Transparent
        Me.Chkcurrency.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Chkcurrency.Enabled = false
        Me.Chkcurrency.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.Chkcurrency.Location = New System.Drawing.Point(370, -4)
        Me.Chkcurrency.Name = "Chkcurrency"
        Me.Chkcurrency.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Chkcurrency.Size = New System.Drawing.Size(70, 18)
        Me.Chkcurrency.TabIndex = 70
        Me.Chkcurrency.Text = "چند ارزی"
        Me.Chkcurrency.UseVisualStyleBackColor = false
        Me.Chkcurrency.Visible = false
        '
        'pnlProp1
        '
        Me.pnlProp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlProp1.BackColor = System.Drawing.Color.Transparent
        Me.pnlProp1.Controls.Add(Me.lblProp1)
        Me.pnlProp1.Controls.Add(Me.cboProp1)
        Me.pnlProp1.Location = New System.Drawing.Point(770, 24)
        Me.pnlProp1.Name = "pnlProp1"
        Me.pnlProp1.Size = New System.Drawing.Size(0, 0)
        Me.pnlProp1.TabIndex = 59
        Me.pnlProp1.TabStop = true
        Me.pnlProp1.Visible = false
        '
        'lblProp1
        '
        Me.lblProp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblProp1.AutoSize = true
        Me.lblProp1.BackColor = System.Drawing.Color.Transparent
        Me.lblProp1.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblProp1.Location = New System.Drawing.Point(-69, 8)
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
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboProp1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboProp1.ForeColor = System.Drawing.Color.Black
        Me.cboProp1.FormattingEnabled = true
        Me.cboProp1.Location = New System.Drawing.Point(2, 3)
        Me.cboProp1.Name = "cboProp1"
        Me.cboProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp1.Size = New System.Drawing.Size(0, 24)
        Me.cboProp1.TabIndex = 0
        Me.cboProp1.Visible = false
        '
        'btnCalc
        '
        Me.btnCalc.BackColor = System.Drawing.Color.Transparent
        Me.btnCalc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalc.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.btnCalc.Location = New System.Drawing.Point(655, 81)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(0, 0)
        Me.btnCalc.TabIndex = 66
        Me.btnCalc.TabStop = false
        Me.btnCalc.Text = "محاسبه"
        Me.btnCalc.UseVisualStyleBackColor = false
        Me.btnCalc.Visible = false
        '
        'chkTaxCalc
        '
        Me.chkTaxCalc.AutoSize = true
        Me.chkTaxCalc.BackColor = System.Drawing.Color.Transparent
        Me.chkTaxCalc.Checked = true
        Me.chkTaxCalc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTaxCalc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkTaxCalc.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.chkTaxCalc.Location = New System.Drawing.Point(442, -5)
        Me.chkTaxCalc.Name = "chkTaxCalc"
        Me.chkTaxCalc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTaxCalc.Size = New System.Drawing.Size(102, 18)
        Me.chkTaxCalc.TabIndex = 69
        Me.chkTaxCalc.TabStop = false
        Me.chkTaxCalc.Text = "محاسبه مالیات"
        Me.chkTaxCalc.UseVisualStyleBackColor = false
        Me.chkTaxCalc.Visible = false
        '
        'btnQuantity
        '
        Me.btnQuantity.BackColor = System.Drawing.Color.Transparent
        Me.btnQuantity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnQuantity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQuantity.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.btnQuantity.Location = New System.Drawing.Point(677, 81)
        Me.btnQuantity.Name = "btnQuantity"
        Me.btnQuantity.Size = New System.Drawing.Size(0, 0)
        Me.btnQuantity.TabIndex = 65
        Me.btnQuantity.TabStop = false
        Me.btnQuantity.Text = "موجودی"
        Me.btnQuantity.UseVisualStyleBackColor = false
        Me.btnQuantity.Visible = false
        '
        'pnlProp5
        '
        Me.pnlProp5.BackColor = System.Drawing.Color.Transparent
        Me.pnlProp5.Controls.Add(Me.cboProp5)
        Me.pnlProp5.Controls.Add(Me.lblProp5)
        Me.pnlProp5.Location = New System.Drawing.Point(854, 83)
        Me.pnlProp5.Name = "pnlProp5"
        Me.pnlProp5.Size = New System.Drawing.Size(0, 0)
        Me.pnlProp5.TabIndex = 63
        Me.pnlProp5.TabStop = true
        Me.pnlProp5.Visible = false
        '
        'cboProp5
        '
        Me.cboProp5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboProp5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboProp5.ForeColor = System.Drawing.Color.Black
        Me.cboProp5.FormattingEnabled = true
        Me.cboProp5.Location = New System.Drawing.Point(3, 3)
        Me.cboProp5.Name = "cboProp5"
        Me.cboProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp5.Size = New System.Drawing.Size(0, 24)
        Me.cboProp5.TabIndex = 0
        Me.cboProp5.Visible = false
        '
        'lblProp5
        '
        Me.lblProp5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblProp5.AutoSize = true
        Me.lblProp5.BackColor = System.Drawing.Color.Transparent
        Me.lblProp5.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblProp5.Location = New System.Drawing.Point(-54, 8)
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
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlProp4.BackColor = System.Drawing.Color.Transparent
        Me.pnlProp4.Controls.Add(Me.cboProp4)
        Me.pnlProp4.Controls.Add(Me.lblProp4)
        Me.pnlProp4.Location = New System.Drawing.Point(770, 48)
        Me.pnlProp4.Name = "pnlProp4"
        Me.pnlProp4.Size = New System.Drawing.Size(0, 0)
        Me.pnlProp4.TabIndex = 62
        Me.pnlProp4.TabStop = true
        Me.pnlProp4.Visible = false
        '
        'cboProp4
        '
        Me.cboProp4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboProp4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboProp4.ForeColor = System.Drawing.Color.Black
        Me.cboProp4.FormattingEnabled = true
        Me.cboProp4.Location = New System.Drawing.Point(2, 3)
        Me.cboProp4.Name = "cboProp4"
        Me.cboProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp4.Size = New System.Drawing.Size(0, 24)
        Me.cboProp4.TabIndex = 0
        Me.cboProp4.Visible = false
        '
        'lblProp4
        '
        Me.lblProp4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblProp4.AutoSize = true
        Me.lblProp4.BackColor = System.Drawing.Color.Transparent
        Me.lblProp4.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblProp4.Location = New System.Drawing.Point(-69, 8)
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
        Me.pnlProp6.Location = New System.Drawing.Point(678, 87)
        Me.pnlProp6.Name = "pnlProp6"
        Me.pnlProp6.Size = New System.Drawing.Size(0, 0)
        Me.pnlProp6.TabIndex = 64
        Me.pnlProp6.TabStop = true
        Me.pnlProp6.Visible = false
        '
        'cboProp6
        '
        Me.cboProp6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboProp6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboProp6.ForeColor = System.Drawing.Color.Black
        Me.cboProp6.FormattingEnabled = true
        Me.cboProp6.Location = New System.Drawing.Point(4, 3)
        Me.cboProp6.Name = "cboProp6"
        Me.cboProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp6.Size = New System.Drawing.Size(0, 24)
        Me.cboProp6.TabIndex = 0
        Me.cboProp6.TabStop = false
        Me.cboProp6.Visible = false
        '
        'lblProp6
        '
        Me.lblProp6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblProp6.AutoSize = true
        Me.lblProp6.BackColor = System.Drawing.Color.Transparent
        Me.lblProp6.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblProp6.Location = New System.Drawing.Point(-59, 8)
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
        Me.pnlProp2.Location = New System.Drawing.Point(607, 20)
        Me.pnlProp2.Name = "pnlProp2"
        Me.pnlProp2.Size = New System.Drawing.Size(0, 0)
        Me.pnlProp2.TabIndex = 60
        Me.pnlProp2.TabStop = true
        Me.pnlProp2.Visible = false
        '
        'cboProp2
        '
        Me.cboProp2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboProp2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboProp2.ForeColor = System.Drawing.Color.Black
        Me.cboProp2.FormattingEnabled = true
        Me.cboProp2.Location = New System.Drawing.Point(3, 3)
        Me.cboProp2.Name = "cboProp2"
        Me.cboProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp2.Size = New System.Drawing.Size(0, 24)
        Me.cboProp2.TabIndex = 0
        Me.cboProp2.Visible = false
        '
        'lblProp2
        '
        Me.lblProp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblProp2.AutoSize = true
        Me.lblProp2.BackColor = System.Drawing.Color.Transparent
        Me.lblProp2.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblProp2.Location = New System.Drawing.Point(-54, 8)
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
        Me.pnlProp3.Location = New System.Drawing.Point(448, 20)
        Me.pnlProp3.Name = "pnlProp3"
        Me.pnlProp3.Size = New System.Drawing.Size(0, 0)
        Me.pnlProp3.TabIndex = 61
        Me.pnlProp3.TabStop = true
        Me.pnlProp3.Visible = false
        '
        'cboProp3
        '
        Me.cboProp3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboProp3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProp3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.cboProp3.ForeColor = System.Drawing.Color.Black
        Me.cboProp3.FormattingEnabled = true
        Me.cboProp3.Location = New System.Drawing.Point(4, 3)
        Me.cboProp3.Name = "cboProp3"
        Me.cboProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp3.Size = New System.Drawing.Size(0, 24)
        Me.cboProp3.TabIndex = 1
        Me.cboProp3.Visible = false
        '
        'lblProp3
        '
        Me.lblProp3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblProp3.AutoSize = true
        Me.lblProp3.BackColor = System.Drawing.Color.Transparent
        Me.lblProp3.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.lblProp3.Location = New System.Drawing.Point(-59, 8)
        Me.lblProp3.Name = "lblProp3"
        Me.lblProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp3.Size = New System.Drawing.Size(61, 13)
        Me.lblProp3.TabIndex = 0
        Me.lblProp3.Text = "تاریخ مصرف"
        Me.lblProp3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboSName
        '
        Me.cboSName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboSName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboSName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSName.FormattingEnabled = true
        Me.cboSName.Location = New System.Drawing.Point(772, -4)
        Me.cboSName.Name = "cboSName"
        Me.cboSName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboSName.Size = New System.Drawing.Size(0, 24)
        Me.cboSName.TabIndex = 57
        Me.cboSName.Visible = false
        '
        'cboPtName
        '
        Me.cboPtName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPtName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPtName.FormattingEnabled = true
        Me.cboPtName.Location = New System.Drawing.Point(605, -8)
        Me.cboPtName.Name = "cboPtName"
        Me.cboPtName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPtName.Size = New System.Drawing.Size(0, 24)
        Me.cboPtName.TabIndex = 58
        Me.cboPtName.Visible = false
        '
        'lblPtName
        '
        Me.lblPtName.AutoSize = true
        Me.lblPtName.BackColor = System.Drawing.Color.Transparent
        Me.lblPtName.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblPtName.Location = New System.Drawing.Point(715, -3)
        Me.lblPtName.Name = "lblPtName"
        Me.lblPtName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPtName.Size = New System.Drawing.Size(34, 14)
        Me.lblPtName.TabIndex = 68
        Me.lblPtName.Text = "بخش"
        Me.lblPtName.Visible = false
        '
        'lblSName
        '
        Me.lblSName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblSName.AutoSize = true
        Me.lblSName.BackColor = System.Drawing.Color.Transparent
        Me.lblSName.Font = New System.Drawing.Font("Tahoma", 9!)
        Me.lblSName.Location = New System.Drawing.Point(628, -3)
        Me.lblSName.Name = "lblSName"
        Me.lblSName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSName.Size = New System.Drawing.Size(25, 14)
        Me.lblSName.TabIndex = 67
        Me.lblSName.Text = "انبار"
        Me.lblSName.Visible = false
        '
        'txtGID
        '
        Me.txtGID.Location = New System.Drawing.Point(194, 176)
        Me.txtGID.Name = "txtGID"
        Me.txtGID.Size = New System.Drawing.Size(22, 20)
        Me.txtGID.TabIndex = 26
        Me.txtGID.Text = "0"
        Me.txtGID.Visible = false
        '
        'mskExpireDate
        '
        Me.mskExpireDate.BackColor = System.Drawing.Color.White
        Me.mskExpireDate.BorderColor = System.Drawing.Color.Black
        Me.mskExpireDate.Button_Enabled = false
        Me.mskExpireDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Blue
        Me.mskExpireDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.mskExpireDate.DateTime = New Date(0L)
        Me.mskExpireDate.Day = 0
        Me.mskExpireDate.EmptyPersianDate = ""
        Me.mskExpireDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.mskExpireDate.Location = New System.Drawing.Point(22, 5)
        Me.mskExpireDate.Month = 0
        Me.mskExpireDate.Name = "mskExpireDate"
        Me.mskExpireDate.PersianDate = ""
        Me.mskExpireDate.SelectedDate = ""
        Me.mskExpireDate.ShowLongDateString = false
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
        DataGridViewCellStyle1.Format = "###,0.####"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle1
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
        DataGridViewCellStyle2.Format = "###,0.##"
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn24.HeaderText = "قیمت کل"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        DataGridViewCellStyle3.Format = "###,0.##"
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Format = "###,0.####"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle4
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
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 10!)
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Code, Me.SpecialCode, Me.GName, Me.GID, Me.GGName, Me.Ratio, Me.BaseQuantity, Me.WBaseQuantity, Me.Oft, Me.WOft, Me.Quantity, Me.Tedad, Me.WQuantity, Me.RUnit, Me.WUnit, Me.BaseFi, Me.DiscountedFi, Me.Fi, Me.WBaseFi, Me.Discount, Me.WDiscount, Me.WDiscountedFi, Me.GheymatKol, Me.Tax, Me.WFi, Me.Fee, Me.SName, Me.SID, Me.PtName, Me.PtID, Me.Prop1, Me.Prop2, Me.Prop3, Me.Prop4, Me.Prop5, Me.Prop6, Me.MtPercent, Me.Description, Me.Amount, Me.IVHID, Me.RState, Me.FiMain, Me.Currency, Me.Currency_id})
        Me.dgv.ContextMenuStrip = Me.cmsDataGridView
        Me.dgv.Location = New System.Drawing.Point(-6, 247)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(817, 353)
        Me.dgv.TabIndex = 5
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
        DataGridViewCellStyle8.Format = "###,0.####"
        Me.Tedad.DefaultCellStyle = DataGridViewCellStyle8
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
        DataGridViewCellStyle9.Format = "###,0.##"
        Me.GheymatKol.DefaultCellStyle = DataGridViewCellStyle9
        Me.GheymatKol.HeaderText = "قیمت کل"
        Me.GheymatKol.Name = "GheymatKol"
        Me.GheymatKol.ReadOnly = True
        '
        'Tax
        '
        DataGridViewCellStyle10.Format = "###,0.##"
        Me.Tax.DefaultCellStyle = DataGridViewCellStyle10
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
        DataGridViewCellStyle11.Format = "###,0.####"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle11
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
        DataGridViewCellStyle12.Format = "###,0.####"
        Me.FiMain.DefaultCellStyle = DataGridViewCellStyle12
        Me.FiMain.HeaderText = "قیمت اصلی"
        Me.FiMain.Name = "FiMain"
        Me.FiMain.ReadOnly = True
        '
        'Currency
        '
        DataGridViewCellStyle13.Format = "###,0.####"
        Me.Currency.DefaultCellStyle = DataGridViewCellStyle13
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
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoScrollMinSize = New System.Drawing.Size(0, 1000)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(814, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Panel1.Size = New System.Drawing.Size(433, 597)
        Me.Panel1.TabIndex = 6
        '
        'TabControl1
        '
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.ItemSize = New System.Drawing.Size(130, 50)
        Me.TabControl1.Location = New System.Drawing.Point(2, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(414, 1000)
        Me.TabControl1.TabIndex = 7
        '
        'txt_raw_resp
        '
        Me.txt_raw_resp.Location = New System.Drawing.Point(683, 39)
        Me.txt_raw_resp.Name = "txt_raw_resp"
        Me.txt_raw_resp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_raw_resp.Size = New System.Drawing.Size(52, 22)
        Me.txt_raw_resp.TabIndex = 25
        Me.txt_raw_resp.Visible = False
        '
        'frmInVoiceFF2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(1247, 721)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.pnlInsert)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178,Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = true
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(900, 390)
        Me.Name = "frmInVoiceFF2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فاکتور فروش سریع"
        Me.pnlTop.ResumeLayout(false)
        Me.pnlTop.PerformLayout
        CType(Me.nudMtPercent,System.ComponentModel.ISupportInitialize).EndInit
        Me.cmsDataGridView.ResumeLayout(false)
        Me.pnlBottom.ResumeLayout(false)
        Me.pnlBottom.PerformLayout
        Me.gbxStatus.ResumeLayout(false)
        Me.gbxStatus.PerformLayout
        Me.pnlCash.ResumeLayout(false)
        Me.pnlCash.PerformLayout
        Me.pnlInsert.ResumeLayout(false)
        Me.pnlInsert.PerformLayout
        Me.pnlIBottom.ResumeLayout(false)
        Me.pnlIBottom.PerformLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        Me.pnlProp1.ResumeLayout(false)
        Me.pnlProp1.PerformLayout
        Me.pnlProp5.ResumeLayout(false)
        Me.pnlProp5.PerformLayout
        Me.pnlProp4.ResumeLayout(false)
        Me.pnlProp4.PerformLayout
        Me.pnlProp6.ResumeLayout(false)
        Me.pnlProp6.PerformLayout
        Me.pnlProp2.ResumeLayout(false)
        Me.pnlProp2.PerformLayout
        Me.pnlProp3.ResumeLayout(false)
        Me.pnlProp3.PerformLayout
        CType(Me.dgv,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class
