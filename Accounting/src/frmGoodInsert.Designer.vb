<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGoodInsert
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
        Me.lblCode = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.lblSpecialCode = New System.Windows.Forms.Label()
        Me.txtSpecialCode = New System.Windows.Forms.TextBox()
        Me.lblGName = New System.Windows.Forms.Label()
        Me.txtGName = New System.Windows.Forms.TextBox()
        Me.lblGGName = New System.Windows.Forms.Label()
        Me.cboGGName = New System.Windows.Forms.ComboBox()
        Me.lblPtName = New System.Windows.Forms.Label()
        Me.cboPtName = New System.Windows.Forms.ComboBox()
        Me.lblSName = New System.Windows.Forms.Label()
        Me.cboSName = New System.Windows.Forms.ComboBox()
        Me.lblRUnit = New System.Windows.Forms.Label()
        Me.txtRUnit = New System.Windows.Forms.TextBox()
        Me.lblWUnit = New System.Windows.Forms.Label()
        Me.txtWUnit = New System.Windows.Forms.TextBox()
        Me.lblRatio = New System.Windows.Forms.Label()
        Me.txtRatio = New System.Windows.Forms.TextBox()
        Me.lblExpireWarn = New System.Windows.Forms.Label()
        Me.nudExpireWarn = New System.Windows.Forms.NumericUpDown()
        Me.lblOrderPoint = New System.Windows.Forms.Label()
        Me.txtOrderPoint = New System.Windows.Forms.TextBox()
        Me.lblMtPercent = New System.Windows.Forms.Label()
        Me.nudMtPercent = New System.Windows.Forms.NumericUpDown()
        Me.lblFi = New System.Windows.Forms.Label()
        Me.txtFi = New System.Windows.Forms.TextBox()
        Me.lblFi1 = New System.Windows.Forms.Label()
        Me.txtFi1 = New System.Windows.Forms.TextBox()
        Me.lblFi2 = New System.Windows.Forms.Label()
        Me.txtFi2 = New System.Windows.Forms.TextBox()
        Me.lblFi3 = New System.Windows.Forms.Label()
        Me.txtFi3 = New System.Windows.Forms.TextBox()
        Me.lblFi4 = New System.Windows.Forms.Label()
        Me.txtFi4 = New System.Windows.Forms.TextBox()
        Me.lblFi5 = New System.Windows.Forms.Label()
        Me.txtFi5 = New System.Windows.Forms.TextBox()
        Me.lblMinFee = New System.Windows.Forms.Label()
        Me.txtMinFee = New System.Windows.Forms.TextBox()
        Me.lblMaxFee = New System.Windows.Forms.Label()
        Me.txtMaxFee = New System.Windows.Forms.TextBox()
        Me.lblDiscountAmount = New System.Windows.Forms.Label()
        Me.txtDiscountAmount = New System.Windows.Forms.TextBox()
        Me.cboDType = New System.Windows.Forms.ComboBox()
        Me.chkTax = New System.Windows.Forms.CheckBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        CType(Me.nudExpireWarn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMtPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCode
        '
        Me.lblCode.BackColor = System.Drawing.Color.Transparent
        Me.lblCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblCode.Location = New System.Drawing.Point(505, 12)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCode.Size = New System.Drawing.Size(100, 21)
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCode.TabIndex = 0
        Me.lblCode.Text = "کد کالا:"
        '
        'txtCode
        '
        Me.txtCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCode.MaxLength = 15
        Me.txtCode.Location = New System.Drawing.Point(310, 12)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCode.Size = New System.Drawing.Size(190, 21)
        Me.txtCode.TabIndex = 1
        '
        'lblSpecialCode
        '
        Me.lblSpecialCode.BackColor = System.Drawing.Color.Transparent
        Me.lblSpecialCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSpecialCode.Location = New System.Drawing.Point(505, 39)
        Me.lblSpecialCode.Name = "lblSpecialCode"
        Me.lblSpecialCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSpecialCode.Size = New System.Drawing.Size(100, 21)
        Me.lblSpecialCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSpecialCode.TabIndex = 2
        Me.lblSpecialCode.Text = "کد ویژه:"
        '
        'txtSpecialCode
        '
        Me.txtSpecialCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSpecialCode.MaxLength = 50
        Me.txtSpecialCode.Location = New System.Drawing.Point(310, 39)
        Me.txtSpecialCode.Name = "txtSpecialCode"
        Me.txtSpecialCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSpecialCode.Size = New System.Drawing.Size(190, 21)
        Me.txtSpecialCode.TabIndex = 3
        '
        'lblGName
        '
        Me.lblGName.BackColor = System.Drawing.Color.Transparent
        Me.lblGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblGName.Location = New System.Drawing.Point(505, 66)
        Me.lblGName.Name = "lblGName"
        Me.lblGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblGName.Size = New System.Drawing.Size(100, 21)
        Me.lblGName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGName.TabIndex = 4
        Me.lblGName.Text = "نام کالا:"
        '
        'txtGName
        '
        Me.txtGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtGName.MaxLength = 100
        Me.txtGName.Location = New System.Drawing.Point(310, 66)
        Me.txtGName.Name = "txtGName"
        Me.txtGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtGName.Size = New System.Drawing.Size(190, 21)
        Me.txtGName.TabIndex = 5
        '
        'lblGGName
        '
        Me.lblGGName.BackColor = System.Drawing.Color.Transparent
        Me.lblGGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblGGName.Location = New System.Drawing.Point(505, 93)
        Me.lblGGName.Name = "lblGGName"
        Me.lblGGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblGGName.Size = New System.Drawing.Size(100, 21)
        Me.lblGGName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGGName.TabIndex = 6
        Me.lblGGName.Text = "گروه کالا:"
        '
        'cboGGName
        '
        Me.cboGGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGGName.FormattingEnabled = True
        Me.cboGGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGGName.Location = New System.Drawing.Point(310, 93)
        Me.cboGGName.Name = "cboGGName"
        Me.cboGGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboGGName.Size = New System.Drawing.Size(190, 21)
        Me.cboGGName.TabIndex = 7
        '
        'lblPtName
        '
        Me.lblPtName.BackColor = System.Drawing.Color.Transparent
        Me.lblPtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPtName.Location = New System.Drawing.Point(505, 120)
        Me.lblPtName.Name = "lblPtName"
        Me.lblPtName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPtName.Size = New System.Drawing.Size(100, 21)
        Me.lblPtName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPtName.TabIndex = 8
        Me.lblPtName.Text = "بخش:"
        '
        'cboPtName
        '
        Me.cboPtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPtName.FormattingEnabled = True
        Me.cboPtName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPtName.Location = New System.Drawing.Point(310, 120)
        Me.cboPtName.Name = "cboPtName"
        Me.cboPtName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPtName.Size = New System.Drawing.Size(190, 21)
        Me.cboPtName.TabIndex = 9
        '
        'lblSName
        '
        Me.lblSName.BackColor = System.Drawing.Color.Transparent
        Me.lblSName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSName.Location = New System.Drawing.Point(505, 147)
        Me.lblSName.Name = "lblSName"
        Me.lblSName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSName.Size = New System.Drawing.Size(100, 21)
        Me.lblSName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSName.TabIndex = 10
        Me.lblSName.Text = "انبار:"
        '
        'cboSName
        '
        Me.cboSName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboSName.FormattingEnabled = True
        Me.cboSName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSName.Location = New System.Drawing.Point(310, 147)
        Me.cboSName.Name = "cboSName"
        Me.cboSName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboSName.Size = New System.Drawing.Size(190, 21)
        Me.cboSName.TabIndex = 11
        '
        'lblRUnit
        '
        Me.lblRUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblRUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblRUnit.Location = New System.Drawing.Point(505, 174)
        Me.lblRUnit.Name = "lblRUnit"
        Me.lblRUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblRUnit.Size = New System.Drawing.Size(100, 21)
        Me.lblRUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRUnit.TabIndex = 12
        Me.lblRUnit.Text = "واحد جزئی:"
        '
        'txtRUnit
        '
        Me.txtRUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtRUnit.MaxLength = 20
        Me.txtRUnit.Location = New System.Drawing.Point(310, 174)
        Me.txtRUnit.Name = "txtRUnit"
        Me.txtRUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRUnit.Size = New System.Drawing.Size(190, 21)
        Me.txtRUnit.TabIndex = 13
        '
        'lblWUnit
        '
        Me.lblWUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblWUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblWUnit.Location = New System.Drawing.Point(505, 201)
        Me.lblWUnit.Name = "lblWUnit"
        Me.lblWUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblWUnit.Size = New System.Drawing.Size(100, 21)
        Me.lblWUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWUnit.TabIndex = 14
        Me.lblWUnit.Text = "واحد عمده:"
        '
        'txtWUnit
        '
        Me.txtWUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtWUnit.MaxLength = 20
        Me.txtWUnit.Location = New System.Drawing.Point(310, 201)
        Me.txtWUnit.Name = "txtWUnit"
        Me.txtWUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtWUnit.Size = New System.Drawing.Size(190, 21)
        Me.txtWUnit.TabIndex = 15
        '
        'lblRatio
        '
        Me.lblRatio.BackColor = System.Drawing.Color.Transparent
        Me.lblRatio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblRatio.Location = New System.Drawing.Point(505, 228)
        Me.lblRatio.Name = "lblRatio"
        Me.lblRatio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblRatio.Size = New System.Drawing.Size(100, 21)
        Me.lblRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRatio.TabIndex = 16
        Me.lblRatio.Text = "نسبت واحد:"
        '
        'txtRatio
        '
        Me.txtRatio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRatio.Location = New System.Drawing.Point(310, 228)
        Me.txtRatio.Name = "txtRatio"
        Me.txtRatio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRatio.Size = New System.Drawing.Size(190, 21)
        Me.txtRatio.TabIndex = 17
        '
        'lblExpireWarn
        '
        Me.lblExpireWarn.BackColor = System.Drawing.Color.Transparent
        Me.lblExpireWarn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblExpireWarn.Location = New System.Drawing.Point(505, 255)
        Me.lblExpireWarn.Name = "lblExpireWarn"
        Me.lblExpireWarn.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblExpireWarn.Size = New System.Drawing.Size(100, 21)
        Me.lblExpireWarn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblExpireWarn.TabIndex = 18
        Me.lblExpireWarn.Text = "مهلت مصرف (روز):"
        '
        'nudExpireWarn
        '
        Me.nudExpireWarn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.nudExpireWarn.Maximum = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.nudExpireWarn.Location = New System.Drawing.Point(310, 255)
        Me.nudExpireWarn.Name = "nudExpireWarn"
        Me.nudExpireWarn.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudExpireWarn.Size = New System.Drawing.Size(190, 21)
        Me.nudExpireWarn.TabIndex = 19
        '
        'lblOrderPoint
        '
        Me.lblOrderPoint.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblOrderPoint.Location = New System.Drawing.Point(505, 282)
        Me.lblOrderPoint.Name = "lblOrderPoint"
        Me.lblOrderPoint.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblOrderPoint.Size = New System.Drawing.Size(100, 21)
        Me.lblOrderPoint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOrderPoint.TabIndex = 20
        Me.lblOrderPoint.Text = "نقطه سفارش:"
        '
        'txtOrderPoint
        '
        Me.txtOrderPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtOrderPoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOrderPoint.Location = New System.Drawing.Point(310, 282)
        Me.txtOrderPoint.Name = "txtOrderPoint"
        Me.txtOrderPoint.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtOrderPoint.Size = New System.Drawing.Size(190, 21)
        Me.txtOrderPoint.TabIndex = 21
        '
        'lblMtPercent
        '
        Me.lblMtPercent.BackColor = System.Drawing.Color.Transparent
        Me.lblMtPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMtPercent.Location = New System.Drawing.Point(505, 309)
        Me.lblMtPercent.Name = "lblMtPercent"
        Me.lblMtPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMtPercent.Size = New System.Drawing.Size(100, 21)
        Me.lblMtPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMtPercent.TabIndex = 22
        Me.lblMtPercent.Text = "درصد بازاریابی:"
        '
        'nudMtPercent
        '
        Me.nudMtPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.nudMtPercent.DecimalPlaces = 2
        Me.nudMtPercent.Location = New System.Drawing.Point(310, 309)
        Me.nudMtPercent.Name = "nudMtPercent"
        Me.nudMtPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudMtPercent.Size = New System.Drawing.Size(190, 21)
        Me.nudMtPercent.TabIndex = 23
        '
        'lblFi
        '
        Me.lblFi.BackColor = System.Drawing.Color.Transparent
        Me.lblFi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFi.Location = New System.Drawing.Point(207, 12)
        Me.lblFi.Name = "lblFi"
        Me.lblFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFi.Size = New System.Drawing.Size(90, 21)
        Me.lblFi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFi.TabIndex = 24
        Me.lblFi.Text = "فی خرید:"
        '
        'txtFi
        '
        Me.txtFi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFi.Location = New System.Drawing.Point(12, 12)
        Me.txtFi.Name = "txtFi"
        Me.txtFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFi.Size = New System.Drawing.Size(190, 21)
        Me.txtFi.TabIndex = 25
        '
        'lblFi1
        '
        Me.lblFi1.BackColor = System.Drawing.Color.Transparent
        Me.lblFi1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFi1.Location = New System.Drawing.Point(207, 39)
        Me.lblFi1.Name = "lblFi1"
        Me.lblFi1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFi1.Size = New System.Drawing.Size(90, 21)
        Me.lblFi1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFi1.TabIndex = 26
        Me.lblFi1.Text = "فی فروش1:"
        '
        'txtFi1
        '
        Me.txtFi1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFi1.Location = New System.Drawing.Point(12, 39)
        Me.txtFi1.Name = "txtFi1"
        Me.txtFi1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFi1.Size = New System.Drawing.Size(190, 21)
        Me.txtFi1.TabIndex = 27
        '
        'lblFi2
        '
        Me.lblFi2.BackColor = System.Drawing.Color.Transparent
        Me.lblFi2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFi2.Location = New System.Drawing.Point(207, 66)
        Me.lblFi2.Name = "lblFi2"
        Me.lblFi2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFi2.Size = New System.Drawing.Size(90, 21)
        Me.lblFi2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFi2.TabIndex = 28
        Me.lblFi2.Text = "فی فروش2:"
        '
        'txtFi2
        '
        Me.txtFi2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFi2.Location = New System.Drawing.Point(12, 66)
        Me.txtFi2.Name = "txtFi2"
        Me.txtFi2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFi2.Size = New System.Drawing.Size(190, 21)
        Me.txtFi2.TabIndex = 29
        '
        'lblFi3
        '
        Me.lblFi3.BackColor = System.Drawing.Color.Transparent
        Me.lblFi3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFi3.Location = New System.Drawing.Point(207, 93)
        Me.lblFi3.Name = "lblFi3"
        Me.lblFi3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFi3.Size = New System.Drawing.Size(90, 21)
        Me.lblFi3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFi3.TabIndex = 30
        Me.lblFi3.Text = "فی فروش3:"
        '
        'txtFi3
        '
        Me.txtFi3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFi3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFi3.Location = New System.Drawing.Point(12, 93)
        Me.txtFi3.Name = "txtFi3"
        Me.txtFi3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFi3.Size = New System.Drawing.Size(190, 21)
        Me.txtFi3.TabIndex = 31
        '
        'lblFi4
        '
        Me.lblFi4.BackColor = System.Drawing.Color.Transparent
        Me.lblFi4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFi4.Location = New System.Drawing.Point(207, 120)
        Me.lblFi4.Name = "lblFi4"
        Me.lblFi4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFi4.Size = New System.Drawing.Size(90, 21)
        Me.lblFi4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFi4.TabIndex = 32
        Me.lblFi4.Text = "فی فروش4:"
        '
        'txtFi4
        '
        Me.txtFi4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFi4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFi4.Location = New System.Drawing.Point(12, 120)
        Me.txtFi4.Name = "txtFi4"
        Me.txtFi4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFi4.Size = New System.Drawing.Size(190, 21)
        Me.txtFi4.TabIndex = 33
        '
        'lblFi5
        '
        Me.lblFi5.BackColor = System.Drawing.Color.Transparent
        Me.lblFi5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFi5.Location = New System.Drawing.Point(207, 147)
        Me.lblFi5.Name = "lblFi5"
        Me.lblFi5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFi5.Size = New System.Drawing.Size(90, 21)
        Me.lblFi5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFi5.TabIndex = 34
        Me.lblFi5.Text = "فی فروش5:"
        '
        'txtFi5
        '
        Me.txtFi5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFi5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFi5.Location = New System.Drawing.Point(12, 147)
        Me.txtFi5.Name = "txtFi5"
        Me.txtFi5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFi5.Size = New System.Drawing.Size(190, 21)
        Me.txtFi5.TabIndex = 35
        '
        'lblMinFee
        '
        Me.lblMinFee.BackColor = System.Drawing.Color.Transparent
        Me.lblMinFee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMinFee.Location = New System.Drawing.Point(207, 174)
        Me.lblMinFee.Name = "lblMinFee"
        Me.lblMinFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMinFee.Size = New System.Drawing.Size(90, 21)
        Me.lblMinFee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMinFee.TabIndex = 36
        Me.lblMinFee.Text = "حداقل قیمت:"
        '
        'txtMinFee
        '
        Me.txtMinFee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtMinFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMinFee.Location = New System.Drawing.Point(12, 174)
        Me.txtMinFee.Name = "txtMinFee"
        Me.txtMinFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMinFee.Size = New System.Drawing.Size(190, 21)
        Me.txtMinFee.TabIndex = 37
        '
        'lblMaxFee
        '
        Me.lblMaxFee.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxFee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMaxFee.Location = New System.Drawing.Point(207, 201)
        Me.lblMaxFee.Name = "lblMaxFee"
        Me.lblMaxFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMaxFee.Size = New System.Drawing.Size(90, 21)
        Me.lblMaxFee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMaxFee.TabIndex = 38
        Me.lblMaxFee.Text = "حداکثر قیمت:"
        '
        'txtMaxFee
        '
        Me.txtMaxFee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtMaxFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMaxFee.Location = New System.Drawing.Point(12, 201)
        Me.txtMaxFee.Name = "txtMaxFee"
        Me.txtMaxFee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMaxFee.Size = New System.Drawing.Size(190, 21)
        Me.txtMaxFee.TabIndex = 39
        '
        'lblDiscountAmount
        '
        Me.lblDiscountAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblDiscountAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDiscountAmount.Location = New System.Drawing.Point(207, 228)
        Me.lblDiscountAmount.Name = "lblDiscountAmount"
        Me.lblDiscountAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDiscountAmount.Size = New System.Drawing.Size(90, 21)
        Me.lblDiscountAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDiscountAmount.TabIndex = 40
        Me.lblDiscountAmount.Text = "تخفیف:"
        '
        'txtDiscountAmount
        '
        Me.txtDiscountAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDiscountAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiscountAmount.Location = New System.Drawing.Point(92, 228)
        Me.txtDiscountAmount.Name = "txtDiscountAmount"
        Me.txtDiscountAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDiscountAmount.Size = New System.Drawing.Size(110, 21)
        Me.txtDiscountAmount.TabIndex = 41
        '
        'cboDType
        '
        Me.cboDType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboDType.FormattingEnabled = True
        Me.cboDType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDType.Items.AddRange(New Object() {"درصد", "ريال"})
        Me.cboDType.Location = New System.Drawing.Point(12, 228)
        Me.cboDType.Name = "cboDType"
        Me.cboDType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboDType.Size = New System.Drawing.Size(75, 21)
        Me.cboDType.TabIndex = 42
        '
        'chkTax
        '
        Me.chkTax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkTax.Location = New System.Drawing.Point(92, 255)
        Me.chkTax.Name = "chkTax"
        Me.chkTax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTax.Size = New System.Drawing.Size(110, 21)
        Me.chkTax.TabIndex = 43
        Me.chkTax.Text = "مشمول مالیات"
        Me.chkTax.UseVisualStyleBackColor = True
        '
        'chkActive
        '
        Me.chkActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(92, 282)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkActive.Size = New System.Drawing.Size(110, 21)
        Me.chkActive.TabIndex = 44
        Me.chkActive.Text = "فعال"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(515, 340)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(90, 21)
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDescription.TabIndex = 45
        Me.lblDescription.Text = "توضیحات:"
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDescription.MaxLength = 250
        Me.txtDescription.Location = New System.Drawing.Point(12, 340)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(488, 21)
        Me.txtDescription.TabIndex = 46
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.Location = New System.Drawing.Point(93, 372)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 47
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 372)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 48
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtID.Visible = False
        Me.txtID.Location = New System.Drawing.Point(565, 372)
        Me.txtID.Name = "txtID"
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtID.Size = New System.Drawing.Size(40, 21)
        Me.txtID.TabIndex = 49
        '
        'frmGoodInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(617, 404)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.chkTax)
        Me.Controls.Add(Me.cboDType)
        Me.Controls.Add(Me.txtDiscountAmount)
        Me.Controls.Add(Me.lblDiscountAmount)
        Me.Controls.Add(Me.txtMaxFee)
        Me.Controls.Add(Me.lblMaxFee)
        Me.Controls.Add(Me.txtMinFee)
        Me.Controls.Add(Me.lblMinFee)
        Me.Controls.Add(Me.txtFi5)
        Me.Controls.Add(Me.lblFi5)
        Me.Controls.Add(Me.txtFi4)
        Me.Controls.Add(Me.lblFi4)
        Me.Controls.Add(Me.txtFi3)
        Me.Controls.Add(Me.lblFi3)
        Me.Controls.Add(Me.txtFi2)
        Me.Controls.Add(Me.lblFi2)
        Me.Controls.Add(Me.txtFi1)
        Me.Controls.Add(Me.lblFi1)
        Me.Controls.Add(Me.txtFi)
        Me.Controls.Add(Me.lblFi)
        Me.Controls.Add(Me.nudMtPercent)
        Me.Controls.Add(Me.lblMtPercent)
        Me.Controls.Add(Me.txtOrderPoint)
        Me.Controls.Add(Me.lblOrderPoint)
        Me.Controls.Add(Me.nudExpireWarn)
        Me.Controls.Add(Me.lblExpireWarn)
        Me.Controls.Add(Me.txtRatio)
        Me.Controls.Add(Me.lblRatio)
        Me.Controls.Add(Me.txtWUnit)
        Me.Controls.Add(Me.lblWUnit)
        Me.Controls.Add(Me.txtRUnit)
        Me.Controls.Add(Me.lblRUnit)
        Me.Controls.Add(Me.cboSName)
        Me.Controls.Add(Me.lblSName)
        Me.Controls.Add(Me.cboPtName)
        Me.Controls.Add(Me.lblPtName)
        Me.Controls.Add(Me.cboGGName)
        Me.Controls.Add(Me.lblGGName)
        Me.Controls.Add(Me.txtGName)
        Me.Controls.Add(Me.lblGName)
        Me.Controls.Add(Me.txtSpecialCode)
        Me.Controls.Add(Me.lblSpecialCode)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.lblCode)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGoodInsert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "کالای جدید"
        CType(Me.nudExpireWarn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMtPercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialCode As System.Windows.Forms.Label
    Friend WithEvents txtSpecialCode As System.Windows.Forms.TextBox
    Friend WithEvents lblGName As System.Windows.Forms.Label
    Friend WithEvents txtGName As System.Windows.Forms.TextBox
    Friend WithEvents lblGGName As System.Windows.Forms.Label
    Friend WithEvents cboGGName As System.Windows.Forms.ComboBox
    Friend WithEvents lblPtName As System.Windows.Forms.Label
    Friend WithEvents cboPtName As System.Windows.Forms.ComboBox
    Friend WithEvents lblSName As System.Windows.Forms.Label
    Friend WithEvents cboSName As System.Windows.Forms.ComboBox
    Friend WithEvents lblRUnit As System.Windows.Forms.Label
    Friend WithEvents txtRUnit As System.Windows.Forms.TextBox
    Friend WithEvents lblWUnit As System.Windows.Forms.Label
    Friend WithEvents txtWUnit As System.Windows.Forms.TextBox
    Friend WithEvents lblRatio As System.Windows.Forms.Label
    Friend WithEvents txtRatio As System.Windows.Forms.TextBox
    Friend WithEvents lblExpireWarn As System.Windows.Forms.Label
    Friend WithEvents nudExpireWarn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOrderPoint As System.Windows.Forms.Label
    Friend WithEvents txtOrderPoint As System.Windows.Forms.TextBox
    Friend WithEvents lblMtPercent As System.Windows.Forms.Label
    Friend WithEvents nudMtPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFi As System.Windows.Forms.Label
    Friend WithEvents txtFi As System.Windows.Forms.TextBox
    Friend WithEvents lblFi1 As System.Windows.Forms.Label
    Friend WithEvents txtFi1 As System.Windows.Forms.TextBox
    Friend WithEvents lblFi2 As System.Windows.Forms.Label
    Friend WithEvents txtFi2 As System.Windows.Forms.TextBox
    Friend WithEvents lblFi3 As System.Windows.Forms.Label
    Friend WithEvents txtFi3 As System.Windows.Forms.TextBox
    Friend WithEvents lblFi4 As System.Windows.Forms.Label
    Friend WithEvents txtFi4 As System.Windows.Forms.TextBox
    Friend WithEvents lblFi5 As System.Windows.Forms.Label
    Friend WithEvents txtFi5 As System.Windows.Forms.TextBox
    Friend WithEvents lblMinFee As System.Windows.Forms.Label
    Friend WithEvents txtMinFee As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxFee As System.Windows.Forms.Label
    Friend WithEvents txtMaxFee As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscountAmount As System.Windows.Forms.Label
    Friend WithEvents txtDiscountAmount As System.Windows.Forms.TextBox
    Friend WithEvents cboDType As System.Windows.Forms.ComboBox
    Friend WithEvents chkTax As System.Windows.Forms.CheckBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
End Class
