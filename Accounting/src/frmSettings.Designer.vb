<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.tbc = New System.Windows.Forms.TabControl()
        Me.tbpGeneral = New System.Windows.Forms.TabPage()
        Me.gbxView = New System.Windows.Forms.GroupBox()
        Me.lblFontSize = New System.Windows.Forms.Label()
        Me.nudFontSize = New System.Windows.Forms.NumericUpDown()
        Me.chkFontStyle = New System.Windows.Forms.CheckBox()
        Me.gbxAlarm = New System.Windows.Forms.GroupBox()
        Me.chkPCAlarm = New System.Windows.Forms.CheckBox()
        Me.nudPCDate = New System.Windows.Forms.NumericUpDown()
        Me.lblPCDate = New System.Windows.Forms.Label()
        Me.chkRCAlarm = New System.Windows.Forms.CheckBox()
        Me.nudRCDate = New System.Windows.Forms.NumericUpDown()
        Me.lblRCDate = New System.Windows.Forms.Label()
        Me.chkBBAlarm = New System.Windows.Forms.CheckBox()
        Me.nudBBDate = New System.Windows.Forms.NumericUpDown()
        Me.lblBBDate = New System.Windows.Forms.Label()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.lblPersonFilter = New System.Windows.Forms.Label()
        Me.cboPersonFilter = New System.Windows.Forms.ComboBox()
        Me.lblGoodFilter = New System.Windows.Forms.Label()
        Me.cboGoodFilter = New System.Windows.Forms.ComboBox()
        Me.tbpInvoice = New System.Windows.Forms.TabPage()
        Me.gbxInvoice = New System.Windows.Forms.GroupBox()
        Me.lblTax = New System.Windows.Forms.Label()
        Me.txtTax = New System.Windows.Forms.TextBox()
        Me.lblPrice2 = New System.Windows.Forms.Label()
        Me.txtPrice2 = New System.Windows.Forms.TextBox()
        Me.chkGood = New System.Windows.Forms.CheckBox()
        Me.chkZero = New System.Windows.Forms.CheckBox()
        Me.chkUpdate = New System.Windows.Forms.CheckBox()
        Me.chkReset = New System.Windows.Forms.CheckBox()
        Me.chkFeeSelect = New System.Windows.Forms.CheckBox()
        Me.chkPageDown = New System.Windows.Forms.CheckBox()
        Me.gbxIV = New System.Windows.Forms.GroupBox()
        Me.chkPName = New System.Windows.Forms.CheckBox()
        Me.chkDriver = New System.Windows.Forms.CheckBox()
        Me.chkIDate = New System.Windows.Forms.CheckBox()
        Me.chkCode = New System.Windows.Forms.CheckBox()
        Me.chkDescription = New System.Windows.Forms.CheckBox()
        Me.chkFee = New System.Windows.Forms.CheckBox()
        Me.chkMtID = New System.Windows.Forms.CheckBox()
        Me.chkMtPercent = New System.Windows.Forms.CheckBox()
        Me.chkUnit = New System.Windows.Forms.CheckBox()
        Me.chkFi = New System.Windows.Forms.CheckBox()
        Me.chkTedad = New System.Windows.Forms.CheckBox()
        Me.chkSName = New System.Windows.Forms.CheckBox()
        Me.chkPtName = New System.Windows.Forms.CheckBox()
        Me.chkGSDescription = New System.Windows.Forms.CheckBox()
        Me.chkDiscount = New System.Windows.Forms.CheckBox()
        Me.chkProp1 = New System.Windows.Forms.CheckBox()
        Me.chkProp2 = New System.Windows.Forms.CheckBox()
        Me.chkProp3 = New System.Windows.Forms.CheckBox()
        Me.chkProp4 = New System.Windows.Forms.CheckBox()
        Me.chkProp5 = New System.Windows.Forms.CheckBox()
        Me.chkProp6 = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tbc.SuspendLayout()
        Me.tbpGeneral.SuspendLayout()
        Me.gbxView.SuspendLayout()
        Me.gbxAlarm.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        Me.tbpInvoice.SuspendLayout()
        Me.gbxInvoice.SuspendLayout()
        Me.gbxIV.SuspendLayout()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPCDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRCDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBBDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbc
        '
        Me.tbc.Controls.Add(Me.tbpGeneral)
        Me.tbc.Controls.Add(Me.tbpInvoice)
        Me.tbc.Location = New System.Drawing.Point(4, 4)
        Me.tbc.Size = New System.Drawing.Size(422, 418)
        Me.tbc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbc.RightToLeftLayout = True
        Me.tbc.SelectedIndex = 0
        Me.tbc.TabIndex = 0
        Me.tbc.Name = "tbc"
        '
        'tbpGeneral
        '
        Me.tbpGeneral.Controls.Add(Me.gbxView)
        Me.tbpGeneral.Controls.Add(Me.gbxAlarm)
        Me.tbpGeneral.Controls.Add(Me.gbxFilter)
        Me.tbpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tbpGeneral.Size = New System.Drawing.Size(414, 392)
        Me.tbpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpGeneral.TabIndex = 0
        Me.tbpGeneral.Text = "عمومی"
        Me.tbpGeneral.UseVisualStyleBackColor = True
        Me.tbpGeneral.Name = "tbpGeneral"
        '
        'gbxView
        '
        Me.gbxView.Controls.Add(Me.lblFontSize)
        Me.gbxView.Controls.Add(Me.nudFontSize)
        Me.gbxView.Controls.Add(Me.chkFontStyle)
        Me.gbxView.Location = New System.Drawing.Point(6, 6)
        Me.gbxView.Size = New System.Drawing.Size(400, 55)
        Me.gbxView.TabIndex = 0
        Me.gbxView.TabStop = False
        Me.gbxView.Text = "نمایش لیستها"
        Me.gbxView.Name = "gbxView"
        Me.gbxView.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxView.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblFontSize
        '
        Me.lblFontSize.Location = New System.Drawing.Point(12, 22)
        Me.lblFontSize.Size = New System.Drawing.Size(95, 21)
        Me.lblFontSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFontSize.Text = "اندازه قلم:"
        Me.lblFontSize.Name = "lblFontSize"
        Me.lblFontSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFontSize.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'nudFontSize
        '
        Me.nudFontSize.Location = New System.Drawing.Point(112, 22)
        Me.nudFontSize.Size = New System.Drawing.Size(70, 21)
        Me.nudFontSize.Minimum = 6D
        Me.nudFontSize.Maximum = 24D
        Me.nudFontSize.TabIndex = 0
        Me.nudFontSize.DecimalPlaces = 2
        Me.nudFontSize.Increment = 0.25D
        Me.nudFontSize.Name = "nudFontSize"
        Me.nudFontSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.nudFontSize.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'chkFontStyle
        '
        Me.chkFontStyle.Location = New System.Drawing.Point(200, 22)
        Me.chkFontStyle.Size = New System.Drawing.Size(150, 21)
        Me.chkFontStyle.Text = "قلم درشت"
        Me.chkFontStyle.TabIndex = 1
        Me.chkFontStyle.Name = "chkFontStyle"
        Me.chkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkFontStyle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkFontStyle.UseVisualStyleBackColor = True
        '
        'gbxAlarm
        '
        Me.gbxAlarm.Controls.Add(Me.chkPCAlarm)
        Me.gbxAlarm.Controls.Add(Me.nudPCDate)
        Me.gbxAlarm.Controls.Add(Me.lblPCDate)
        Me.gbxAlarm.Controls.Add(Me.chkRCAlarm)
        Me.gbxAlarm.Controls.Add(Me.nudRCDate)
        Me.gbxAlarm.Controls.Add(Me.lblRCDate)
        Me.gbxAlarm.Controls.Add(Me.chkBBAlarm)
        Me.gbxAlarm.Controls.Add(Me.nudBBDate)
        Me.gbxAlarm.Controls.Add(Me.lblBBDate)
        Me.gbxAlarm.Location = New System.Drawing.Point(6, 66)
        Me.gbxAlarm.Size = New System.Drawing.Size(400, 108)
        Me.gbxAlarm.TabIndex = 1
        Me.gbxAlarm.TabStop = False
        Me.gbxAlarm.Text = "هشدارهای ابتدای برنامه"
        Me.gbxAlarm.Name = "gbxAlarm"
        Me.gbxAlarm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxAlarm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'chkPCAlarm
        '
        Me.chkPCAlarm.Location = New System.Drawing.Point(12, 20)
        Me.chkPCAlarm.Size = New System.Drawing.Size(230, 21)
        Me.chkPCAlarm.Text = "سررسید چکهای پرداختی در"
        Me.chkPCAlarm.TabIndex = 0
        Me.chkPCAlarm.Name = "chkPCAlarm"
        Me.chkPCAlarm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPCAlarm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPCAlarm.UseVisualStyleBackColor = True
        '
        'nudPCDate
        '
        Me.nudPCDate.Location = New System.Drawing.Point(250, 20)
        Me.nudPCDate.Size = New System.Drawing.Size(60, 21)
        Me.nudPCDate.Minimum = 0D
        Me.nudPCDate.Maximum = 365D
        Me.nudPCDate.TabIndex = 1
        Me.nudPCDate.Name = "nudPCDate"
        Me.nudPCDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.nudPCDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblPCDate
        '
        Me.lblPCDate.Location = New System.Drawing.Point(315, 20)
        Me.lblPCDate.Size = New System.Drawing.Size(75, 21)
        Me.lblPCDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPCDate.Text = "روز آینده"
        Me.lblPCDate.Name = "lblPCDate"
        Me.lblPCDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPCDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'chkRCAlarm
        '
        Me.chkRCAlarm.Location = New System.Drawing.Point(12, 47)
        Me.chkRCAlarm.Size = New System.Drawing.Size(230, 21)
        Me.chkRCAlarm.Text = "سررسید چکهای دریافتی در"
        Me.chkRCAlarm.TabIndex = 2
        Me.chkRCAlarm.Name = "chkRCAlarm"
        Me.chkRCAlarm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkRCAlarm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkRCAlarm.UseVisualStyleBackColor = True
        '
        'nudRCDate
        '
        Me.nudRCDate.Location = New System.Drawing.Point(250, 47)
        Me.nudRCDate.Size = New System.Drawing.Size(60, 21)
        Me.nudRCDate.Minimum = 0D
        Me.nudRCDate.Maximum = 365D
        Me.nudRCDate.TabIndex = 3
        Me.nudRCDate.Name = "nudRCDate"
        Me.nudRCDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.nudRCDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblRCDate
        '
        Me.lblRCDate.Location = New System.Drawing.Point(315, 47)
        Me.lblRCDate.Size = New System.Drawing.Size(75, 21)
        Me.lblRCDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRCDate.Text = "روز آینده"
        Me.lblRCDate.Name = "lblRCDate"
        Me.lblRCDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblRCDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'chkBBAlarm
        '
        Me.chkBBAlarm.Location = New System.Drawing.Point(12, 74)
        Me.chkBBAlarm.Size = New System.Drawing.Size(230, 21)
        Me.chkBBAlarm.Text = "سررسید بدهی اشخاص در"
        Me.chkBBAlarm.TabIndex = 4
        Me.chkBBAlarm.Name = "chkBBAlarm"
        Me.chkBBAlarm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBBAlarm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkBBAlarm.UseVisualStyleBackColor = True
        '
        'nudBBDate
        '
        Me.nudBBDate.Location = New System.Drawing.Point(250, 74)
        Me.nudBBDate.Size = New System.Drawing.Size(60, 21)
        Me.nudBBDate.Minimum = 0D
        Me.nudBBDate.Maximum = 365D
        Me.nudBBDate.TabIndex = 5
        Me.nudBBDate.Name = "nudBBDate"
        Me.nudBBDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.nudBBDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblBBDate
        '
        Me.lblBBDate.Location = New System.Drawing.Point(315, 74)
        Me.lblBBDate.Size = New System.Drawing.Size(75, 21)
        Me.lblBBDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBBDate.Text = "روز آینده"
        Me.lblBBDate.Name = "lblBBDate"
        Me.lblBBDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBBDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'gbxFilter
        '
        Me.gbxFilter.Controls.Add(Me.lblPersonFilter)
        Me.gbxFilter.Controls.Add(Me.cboPersonFilter)
        Me.gbxFilter.Controls.Add(Me.lblGoodFilter)
        Me.gbxFilter.Controls.Add(Me.cboGoodFilter)
        Me.gbxFilter.Location = New System.Drawing.Point(6, 179)
        Me.gbxFilter.Size = New System.Drawing.Size(400, 80)
        Me.gbxFilter.TabIndex = 2
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "جستجو هنگام تایپ نام"
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblPersonFilter
        '
        Me.lblPersonFilter.Location = New System.Drawing.Point(12, 20)
        Me.lblPersonFilter.Size = New System.Drawing.Size(95, 21)
        Me.lblPersonFilter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPersonFilter.Text = "اشخاص:"
        Me.lblPersonFilter.Name = "lblPersonFilter"
        Me.lblPersonFilter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPersonFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'cboPersonFilter
        '
        Me.cboPersonFilter.Location = New System.Drawing.Point(112, 20)
        Me.cboPersonFilter.Size = New System.Drawing.Size(200, 21)
        Me.cboPersonFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPersonFilter.FormattingEnabled = True
        Me.cboPersonFilter.TabIndex = 0
        Me.cboPersonFilter.Items.AddRange(New Object() {"غیرفعال", "نام شخص"})
        Me.cboPersonFilter.Name = "cboPersonFilter"
        Me.cboPersonFilter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPersonFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblGoodFilter
        '
        Me.lblGoodFilter.Location = New System.Drawing.Point(12, 47)
        Me.lblGoodFilter.Size = New System.Drawing.Size(95, 21)
        Me.lblGoodFilter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGoodFilter.Text = "کالاها:"
        Me.lblGoodFilter.Name = "lblGoodFilter"
        Me.lblGoodFilter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblGoodFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'cboGoodFilter
        '
        Me.cboGoodFilter.Location = New System.Drawing.Point(112, 47)
        Me.cboGoodFilter.Size = New System.Drawing.Size(200, 21)
        Me.cboGoodFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGoodFilter.FormattingEnabled = True
        Me.cboGoodFilter.TabIndex = 1
        Me.cboGoodFilter.Items.AddRange(New Object() {"غیرفعال", "نام کالا"})
        Me.cboGoodFilter.Name = "cboGoodFilter"
        Me.cboGoodFilter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGoodFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'tbpInvoice
        '
        Me.tbpInvoice.Controls.Add(Me.gbxInvoice)
        Me.tbpInvoice.Controls.Add(Me.gbxIV)
        Me.tbpInvoice.Location = New System.Drawing.Point(4, 22)
        Me.tbpInvoice.Size = New System.Drawing.Size(414, 392)
        Me.tbpInvoice.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpInvoice.TabIndex = 1
        Me.tbpInvoice.Text = "فاکتور"
        Me.tbpInvoice.UseVisualStyleBackColor = True
        Me.tbpInvoice.Name = "tbpInvoice"
        '
        'gbxInvoice
        '
        Me.gbxInvoice.Controls.Add(Me.lblTax)
        Me.gbxInvoice.Controls.Add(Me.txtTax)
        Me.gbxInvoice.Controls.Add(Me.lblPrice2)
        Me.gbxInvoice.Controls.Add(Me.txtPrice2)
        Me.gbxInvoice.Controls.Add(Me.chkGood)
        Me.gbxInvoice.Controls.Add(Me.chkZero)
        Me.gbxInvoice.Controls.Add(Me.chkUpdate)
        Me.gbxInvoice.Controls.Add(Me.chkReset)
        Me.gbxInvoice.Controls.Add(Me.chkFeeSelect)
        Me.gbxInvoice.Controls.Add(Me.chkPageDown)
        Me.gbxInvoice.Location = New System.Drawing.Point(6, 6)
        Me.gbxInvoice.Size = New System.Drawing.Size(400, 216)
        Me.gbxInvoice.TabIndex = 0
        Me.gbxInvoice.TabStop = False
        Me.gbxInvoice.Text = "فاکتور"
        Me.gbxInvoice.Name = "gbxInvoice"
        Me.gbxInvoice.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxInvoice.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblTax
        '
        Me.lblTax.Location = New System.Drawing.Point(12, 20)
        Me.lblTax.Size = New System.Drawing.Size(95, 21)
        Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTax.Text = "درصد مالیات:"
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblTax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtTax
        '
        Me.txtTax.Location = New System.Drawing.Point(112, 20)
        Me.txtTax.Size = New System.Drawing.Size(70, 21)
        Me.txtTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTax.TabIndex = 0
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtTax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblPrice2
        '
        Me.lblPrice2.Location = New System.Drawing.Point(190, 20)
        Me.lblPrice2.Size = New System.Drawing.Size(95, 21)
        Me.lblPrice2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPrice2.Text = "درصد قیمت دوم:"
        Me.lblPrice2.Name = "lblPrice2"
        Me.lblPrice2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPrice2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtPrice2
        '
        Me.txtPrice2.Location = New System.Drawing.Point(290, 20)
        Me.txtPrice2.Size = New System.Drawing.Size(70, 21)
        Me.txtPrice2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrice2.TabIndex = 1
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPrice2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'chkGood
        '
        Me.chkGood.Location = New System.Drawing.Point(12, 47)
        Me.chkGood.Size = New System.Drawing.Size(380, 21)
        Me.chkGood.Text = "کنترل موجودی انبار"
        Me.chkGood.TabIndex = 2
        Me.chkGood.Name = "chkGood"
        Me.chkGood.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkGood.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkGood.UseVisualStyleBackColor = True
        '
        'chkZero
        '
        Me.chkZero.Location = New System.Drawing.Point(12, 70)
        Me.chkZero.Size = New System.Drawing.Size(380, 21)
        Me.chkZero.Text = "هشدار برای مبلغ صفر"
        Me.chkZero.TabIndex = 3
        Me.chkZero.Name = "chkZero"
        Me.chkZero.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkZero.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkZero.UseVisualStyleBackColor = True
        '
        'chkUpdate
        '
        Me.chkUpdate.Location = New System.Drawing.Point(12, 93)
        Me.chkUpdate.Size = New System.Drawing.Size(380, 21)
        Me.chkUpdate.Text = "اصلاح کالا برای قیمتی که در لیست قیمتهای کالا نیست"
        Me.chkUpdate.TabIndex = 4
        Me.chkUpdate.Name = "chkUpdate"
        Me.chkUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkUpdate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkUpdate.UseVisualStyleBackColor = True
        '
        'chkReset
        '
        Me.chkReset.Location = New System.Drawing.Point(12, 116)
        Me.chkReset.Size = New System.Drawing.Size(380, 21)
        Me.chkReset.Text = "شماره فاکتور هر روز از ابتدا"
        Me.chkReset.TabIndex = 5
        Me.chkReset.Name = "chkReset"
        Me.chkReset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkReset.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkReset.UseVisualStyleBackColor = True
        '
        'chkFeeSelect
        '
        Me.chkFeeSelect.Location = New System.Drawing.Point(12, 139)
        Me.chkFeeSelect.Size = New System.Drawing.Size(380, 21)
        Me.chkFeeSelect.Text = "درخواست انتخاب قیمت برای کالای چند قیمته"
        Me.chkFeeSelect.TabIndex = 6
        Me.chkFeeSelect.Name = "chkFeeSelect"
        Me.chkFeeSelect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkFeeSelect.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkFeeSelect.UseVisualStyleBackColor = True
        '
        'chkPageDown
        '
        Me.chkPageDown.Location = New System.Drawing.Point(12, 162)
        Me.chkPageDown.Size = New System.Drawing.Size(380, 21)
        Me.chkPageDown.Text = "باز نشدن لیست اشخاص هنگام تایپ"
        Me.chkPageDown.TabIndex = 7
        Me.chkPageDown.Name = "chkPageDown"
        Me.chkPageDown.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPageDown.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPageDown.UseVisualStyleBackColor = True
        '
        'gbxIV
        '
        Me.gbxIV.Controls.Add(Me.chkPName)
        Me.gbxIV.Controls.Add(Me.chkDriver)
        Me.gbxIV.Controls.Add(Me.chkIDate)
        Me.gbxIV.Controls.Add(Me.chkCode)
        Me.gbxIV.Controls.Add(Me.chkDescription)
        Me.gbxIV.Controls.Add(Me.chkFee)
        Me.gbxIV.Controls.Add(Me.chkMtID)
        Me.gbxIV.Controls.Add(Me.chkMtPercent)
        Me.gbxIV.Controls.Add(Me.chkUnit)
        Me.gbxIV.Controls.Add(Me.chkFi)
        Me.gbxIV.Controls.Add(Me.chkTedad)
        Me.gbxIV.Controls.Add(Me.chkSName)
        Me.gbxIV.Controls.Add(Me.chkPtName)
        Me.gbxIV.Controls.Add(Me.chkGSDescription)
        Me.gbxIV.Controls.Add(Me.chkDiscount)
        Me.gbxIV.Controls.Add(Me.chkProp1)
        Me.gbxIV.Controls.Add(Me.chkProp2)
        Me.gbxIV.Controls.Add(Me.chkProp3)
        Me.gbxIV.Controls.Add(Me.chkProp4)
        Me.gbxIV.Controls.Add(Me.chkProp5)
        Me.gbxIV.Controls.Add(Me.chkProp6)
        Me.gbxIV.Location = New System.Drawing.Point(6, 227)
        Me.gbxIV.Size = New System.Drawing.Size(400, 160)
        Me.gbxIV.TabIndex = 1
        Me.gbxIV.TabStop = False
        Me.gbxIV.Text = "توقف کلید Enter در فیلدهای فاکتور"
        Me.gbxIV.Name = "gbxIV"
        Me.gbxIV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxIV.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'chkPName
        '
        Me.chkPName.Location = New System.Drawing.Point(12, 20)
        Me.chkPName.Size = New System.Drawing.Size(122, 21)
        Me.chkPName.Text = "شخص"
        Me.chkPName.TabIndex = 0
        Me.chkPName.Name = "chkPName"
        Me.chkPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPName.UseVisualStyleBackColor = True
        '
        'chkDriver
        '
        Me.chkDriver.Location = New System.Drawing.Point(12, 39)
        Me.chkDriver.Size = New System.Drawing.Size(122, 21)
        Me.chkDriver.Text = "راننده"
        Me.chkDriver.TabIndex = 1
        Me.chkDriver.Name = "chkDriver"
        Me.chkDriver.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkDriver.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkDriver.UseVisualStyleBackColor = True
        '
        'chkIDate
        '
        Me.chkIDate.Location = New System.Drawing.Point(12, 58)
        Me.chkIDate.Size = New System.Drawing.Size(122, 21)
        Me.chkIDate.Text = "تاریخ"
        Me.chkIDate.TabIndex = 2
        Me.chkIDate.Name = "chkIDate"
        Me.chkIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIDate.UseVisualStyleBackColor = True
        '
        'chkCode
        '
        Me.chkCode.Location = New System.Drawing.Point(12, 77)
        Me.chkCode.Size = New System.Drawing.Size(122, 21)
        Me.chkCode.Text = "ش. فاکتور"
        Me.chkCode.TabIndex = 3
        Me.chkCode.Name = "chkCode"
        Me.chkCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCode.UseVisualStyleBackColor = True
        '
        'chkDescription
        '
        Me.chkDescription.Location = New System.Drawing.Point(12, 96)
        Me.chkDescription.Size = New System.Drawing.Size(122, 21)
        Me.chkDescription.Text = "توضیحات"
        Me.chkDescription.TabIndex = 4
        Me.chkDescription.Name = "chkDescription"
        Me.chkDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkDescription.UseVisualStyleBackColor = True
        '
        'chkFee
        '
        Me.chkFee.Location = New System.Drawing.Point(12, 115)
        Me.chkFee.Size = New System.Drawing.Size(122, 21)
        Me.chkFee.Text = "فی فروش"
        Me.chkFee.TabIndex = 5
        Me.chkFee.Name = "chkFee"
        Me.chkFee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkFee.UseVisualStyleBackColor = True
        '
        'chkMtID
        '
        Me.chkMtID.Location = New System.Drawing.Point(12, 134)
        Me.chkMtID.Size = New System.Drawing.Size(122, 21)
        Me.chkMtID.Text = "بازاریاب"
        Me.chkMtID.TabIndex = 6
        Me.chkMtID.Name = "chkMtID"
        Me.chkMtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkMtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkMtID.UseVisualStyleBackColor = True
        '
        'chkMtPercent
        '
        Me.chkMtPercent.Location = New System.Drawing.Point(140, 20)
        Me.chkMtPercent.Size = New System.Drawing.Size(122, 21)
        Me.chkMtPercent.Text = "درصد بازاریاب"
        Me.chkMtPercent.TabIndex = 7
        Me.chkMtPercent.Name = "chkMtPercent"
        Me.chkMtPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkMtPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkMtPercent.UseVisualStyleBackColor = True
        '
        'chkUnit
        '
        Me.chkUnit.Location = New System.Drawing.Point(140, 39)
        Me.chkUnit.Size = New System.Drawing.Size(122, 21)
        Me.chkUnit.Text = "واحد"
        Me.chkUnit.TabIndex = 8
        Me.chkUnit.Name = "chkUnit"
        Me.chkUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkUnit.UseVisualStyleBackColor = True
        '
        'chkFi
        '
        Me.chkFi.Location = New System.Drawing.Point(140, 58)
        Me.chkFi.Size = New System.Drawing.Size(122, 21)
        Me.chkFi.Text = "قیمت"
        Me.chkFi.TabIndex = 9
        Me.chkFi.Name = "chkFi"
        Me.chkFi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkFi.UseVisualStyleBackColor = True
        '
        'chkTedad
        '
        Me.chkTedad.Location = New System.Drawing.Point(140, 77)
        Me.chkTedad.Size = New System.Drawing.Size(122, 21)
        Me.chkTedad.Text = "مقدار"
        Me.chkTedad.TabIndex = 10
        Me.chkTedad.Name = "chkTedad"
        Me.chkTedad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTedad.UseVisualStyleBackColor = True
        '
        'chkSName
        '
        Me.chkSName.Location = New System.Drawing.Point(140, 96)
        Me.chkSName.Size = New System.Drawing.Size(122, 21)
        Me.chkSName.Text = "انبار"
        Me.chkSName.TabIndex = 11
        Me.chkSName.Name = "chkSName"
        Me.chkSName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkSName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkSName.UseVisualStyleBackColor = True
        '
        'chkPtName
        '
        Me.chkPtName.Location = New System.Drawing.Point(140, 115)
        Me.chkPtName.Size = New System.Drawing.Size(122, 21)
        Me.chkPtName.Text = "بخش"
        Me.chkPtName.TabIndex = 12
        Me.chkPtName.Name = "chkPtName"
        Me.chkPtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPtName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPtName.UseVisualStyleBackColor = True
        '
        'chkGSDescription
        '
        Me.chkGSDescription.Location = New System.Drawing.Point(140, 134)
        Me.chkGSDescription.Size = New System.Drawing.Size(122, 21)
        Me.chkGSDescription.Text = "شرح کالا"
        Me.chkGSDescription.TabIndex = 13
        Me.chkGSDescription.Name = "chkGSDescription"
        Me.chkGSDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkGSDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkGSDescription.UseVisualStyleBackColor = True
        '
        'chkDiscount
        '
        Me.chkDiscount.Location = New System.Drawing.Point(268, 20)
        Me.chkDiscount.Size = New System.Drawing.Size(122, 21)
        Me.chkDiscount.Text = "تخفیف"
        Me.chkDiscount.TabIndex = 14
        Me.chkDiscount.Name = "chkDiscount"
        Me.chkDiscount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkDiscount.UseVisualStyleBackColor = True
        '
        'chkProp1
        '
        Me.chkProp1.Location = New System.Drawing.Point(268, 39)
        Me.chkProp1.Size = New System.Drawing.Size(122, 21)
        Me.chkProp1.Text = "Prop1"
        Me.chkProp1.TabIndex = 15
        Me.chkProp1.Name = "chkProp1"
        Me.chkProp1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkProp1.UseVisualStyleBackColor = True
        '
        'chkProp2
        '
        Me.chkProp2.Location = New System.Drawing.Point(268, 58)
        Me.chkProp2.Size = New System.Drawing.Size(122, 21)
        Me.chkProp2.Text = "Prop2"
        Me.chkProp2.TabIndex = 16
        Me.chkProp2.Name = "chkProp2"
        Me.chkProp2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkProp2.UseVisualStyleBackColor = True
        '
        'chkProp3
        '
        Me.chkProp3.Location = New System.Drawing.Point(268, 77)
        Me.chkProp3.Size = New System.Drawing.Size(122, 21)
        Me.chkProp3.Text = "Prop3"
        Me.chkProp3.TabIndex = 17
        Me.chkProp3.Name = "chkProp3"
        Me.chkProp3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkProp3.UseVisualStyleBackColor = True
        '
        'chkProp4
        '
        Me.chkProp4.Location = New System.Drawing.Point(268, 96)
        Me.chkProp4.Size = New System.Drawing.Size(122, 21)
        Me.chkProp4.Text = "Prop4"
        Me.chkProp4.TabIndex = 18
        Me.chkProp4.Name = "chkProp4"
        Me.chkProp4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkProp4.UseVisualStyleBackColor = True
        '
        'chkProp5
        '
        Me.chkProp5.Location = New System.Drawing.Point(268, 115)
        Me.chkProp5.Size = New System.Drawing.Size(122, 21)
        Me.chkProp5.Text = "Prop5"
        Me.chkProp5.TabIndex = 19
        Me.chkProp5.Name = "chkProp5"
        Me.chkProp5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkProp5.UseVisualStyleBackColor = True
        '
        'chkProp6
        '
        Me.chkProp6.Location = New System.Drawing.Point(268, 134)
        Me.chkProp6.Size = New System.Drawing.Size(122, 21)
        Me.chkProp6.Text = "Prop6"
        Me.chkProp6.TabIndex = 20
        Me.chkProp6.Name = "chkProp6"
        Me.chkProp6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkProp6.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(262, 428)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "تایید"
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(343, 428)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Text = "انصراف"
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 460)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tbc)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CancelButton = Me.btnClose
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmSettings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "تنظیمات برنامه"
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPCDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRCDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBBDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxIV.ResumeLayout(False)
        Me.gbxIV.PerformLayout()
        Me.gbxInvoice.ResumeLayout(False)
        Me.gbxInvoice.PerformLayout()
        Me.tbpInvoice.ResumeLayout(False)
        Me.tbpInvoice.PerformLayout()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        Me.gbxAlarm.ResumeLayout(False)
        Me.gbxAlarm.PerformLayout()
        Me.gbxView.ResumeLayout(False)
        Me.gbxView.PerformLayout()
        Me.tbpGeneral.ResumeLayout(False)
        Me.tbpGeneral.PerformLayout()
        Me.tbc.ResumeLayout(False)
        Me.tbc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents gbxView As System.Windows.Forms.GroupBox
    Friend WithEvents lblFontSize As System.Windows.Forms.Label
    Friend WithEvents nudFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFontStyle As System.Windows.Forms.CheckBox
    Friend WithEvents gbxAlarm As System.Windows.Forms.GroupBox
    Friend WithEvents chkPCAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents nudPCDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPCDate As System.Windows.Forms.Label
    Friend WithEvents chkRCAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents nudRCDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRCDate As System.Windows.Forms.Label
    Friend WithEvents chkBBAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents nudBBDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBBDate As System.Windows.Forms.Label
    Friend WithEvents gbxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents lblPersonFilter As System.Windows.Forms.Label
    Friend WithEvents cboPersonFilter As System.Windows.Forms.ComboBox
    Friend WithEvents lblGoodFilter As System.Windows.Forms.Label
    Friend WithEvents cboGoodFilter As System.Windows.Forms.ComboBox
    Friend WithEvents tbpInvoice As System.Windows.Forms.TabPage
    Friend WithEvents gbxInvoice As System.Windows.Forms.GroupBox
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents txtTax As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice2 As System.Windows.Forms.Label
    Friend WithEvents txtPrice2 As System.Windows.Forms.TextBox
    Friend WithEvents chkGood As System.Windows.Forms.CheckBox
    Friend WithEvents chkZero As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents chkReset As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeeSelect As System.Windows.Forms.CheckBox
    Friend WithEvents chkPageDown As System.Windows.Forms.CheckBox
    Friend WithEvents gbxIV As System.Windows.Forms.GroupBox
    Friend WithEvents chkPName As System.Windows.Forms.CheckBox
    Friend WithEvents chkDriver As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkCode As System.Windows.Forms.CheckBox
    Friend WithEvents chkDescription As System.Windows.Forms.CheckBox
    Friend WithEvents chkFee As System.Windows.Forms.CheckBox
    Friend WithEvents chkMtID As System.Windows.Forms.CheckBox
    Friend WithEvents chkMtPercent As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnit As System.Windows.Forms.CheckBox
    Friend WithEvents chkFi As System.Windows.Forms.CheckBox
    Friend WithEvents chkTedad As System.Windows.Forms.CheckBox
    Friend WithEvents chkSName As System.Windows.Forms.CheckBox
    Friend WithEvents chkPtName As System.Windows.Forms.CheckBox
    Friend WithEvents chkGSDescription As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents chkProp1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkProp2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkProp3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkProp4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkProp5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkProp6 As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
