<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPInsert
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
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.txtCaption = New System.Windows.Forms.TextBox()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.txtPName = New System.Windows.Forms.TextBox()
        Me.lblNickName = New System.Windows.Forms.Label()
        Me.txtNickName = New System.Windows.Forms.TextBox()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.lblBusinessTitle = New System.Windows.Forms.Label()
        Me.txtBusinessTitle = New System.Windows.Forms.TextBox()
        Me.lblEconomicCode = New System.Windows.Forms.Label()
        Me.txtEconomicCode = New System.Windows.Forms.TextBox()
        Me.lblNationalCode = New System.Windows.Forms.Label()
        Me.txtNationalCode = New System.Windows.Forms.TextBox()
        Me.lblPostalCode = New System.Windows.Forms.Label()
        Me.txtPostalCode = New System.Windows.Forms.TextBox()
        Me.lblAccountNo = New System.Windows.Forms.Label()
        Me.txtAccountNo = New System.Windows.Forms.TextBox()
        Me.lblShabaNo = New System.Windows.Forms.Label()
        Me.txtShabaNo = New System.Windows.Forms.TextBox()
        Me.lblATMCardNo = New System.Windows.Forms.Label()
        Me.txtATMCardNo = New System.Windows.Forms.TextBox()
        Me.lblHTel = New System.Windows.Forms.Label()
        Me.txtHTel = New System.Windows.Forms.TextBox()
        Me.lblSTel = New System.Windows.Forms.Label()
        Me.txtSTel = New System.Windows.Forms.TextBox()
        Me.lblMTel = New System.Windows.Forms.Label()
        Me.txtMTel = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.lblHAddress = New System.Windows.Forms.Label()
        Me.txtHAddress = New System.Windows.Forms.TextBox()
        Me.lblSAddress = New System.Windows.Forms.Label()
        Me.txtSAddress = New System.Windows.Forms.TextBox()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.txtCredit = New System.Windows.Forms.TextBox()
        Me.lblPGName = New System.Windows.Forms.Label()
        Me.cboPGName = New System.Windows.Forms.ComboBox()
        Me.lblFi = New System.Windows.Forms.Label()
        Me.cboFi = New System.Windows.Forms.ComboBox()
        Me.lblMtPercent = New System.Windows.Forms.Label()
        Me.nudMtPercent = New System.Windows.Forms.NumericUpDown()
        Me.lblDiscountPercent = New System.Windows.Forms.Label()
        Me.nudDiscountPercent = New System.Windows.Forms.NumericUpDown()
        Me.chkBirthDate = New System.Windows.Forms.CheckBox()
        Me.mskBirthDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.chkIsDriver = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        CType(Me.nudMtPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDiscountPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCode
        '
        Me.lblCode.BackColor = System.Drawing.Color.Transparent
        Me.lblCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblCode.Location = New System.Drawing.Point(520, 12)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCode.Size = New System.Drawing.Size(90, 21)
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCode.TabIndex = 0
        Me.lblCode.Text = "کد:"
        '
        'txtCode
        '
        Me.txtCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCode.MaxLength = 9
        Me.txtCode.Location = New System.Drawing.Point(325, 12)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCode.Size = New System.Drawing.Size(190, 21)
        Me.txtCode.TabIndex = 1
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(520, 39)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCaption.Size = New System.Drawing.Size(90, 21)
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCaption.TabIndex = 2
        Me.lblCaption.Text = "عنوان:"
        '
        'txtCaption
        '
        Me.txtCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCaption.MaxLength = 50
        Me.txtCaption.Location = New System.Drawing.Point(325, 39)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCaption.Size = New System.Drawing.Size(190, 21)
        Me.txtCaption.TabIndex = 3
        '
        'lblPName
        '
        Me.lblPName.BackColor = System.Drawing.Color.Transparent
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPName.Location = New System.Drawing.Point(520, 66)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(90, 21)
        Me.lblPName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPName.TabIndex = 4
        Me.lblPName.Text = "نام شخص:"
        '
        'txtPName
        '
        Me.txtPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPName.MaxLength = 100
        Me.txtPName.Location = New System.Drawing.Point(325, 66)
        Me.txtPName.Name = "txtPName"
        Me.txtPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPName.Size = New System.Drawing.Size(190, 21)
        Me.txtPName.TabIndex = 5
        '
        'lblNickName
        '
        Me.lblNickName.BackColor = System.Drawing.Color.Transparent
        Me.lblNickName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblNickName.Location = New System.Drawing.Point(520, 93)
        Me.lblNickName.Name = "lblNickName"
        Me.lblNickName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblNickName.Size = New System.Drawing.Size(90, 21)
        Me.lblNickName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNickName.TabIndex = 6
        Me.lblNickName.Text = "نام مستعار:"
        '
        'txtNickName
        '
        Me.txtNickName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNickName.MaxLength = 100
        Me.txtNickName.Location = New System.Drawing.Point(325, 93)
        Me.txtNickName.Name = "txtNickName"
        Me.txtNickName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNickName.Size = New System.Drawing.Size(190, 21)
        Me.txtNickName.TabIndex = 7
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblCompanyName.Location = New System.Drawing.Point(520, 120)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCompanyName.Size = New System.Drawing.Size(90, 21)
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCompanyName.TabIndex = 8
        Me.lblCompanyName.Text = "نام شرکت:"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCompanyName.MaxLength = 100
        Me.txtCompanyName.Location = New System.Drawing.Point(325, 120)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCompanyName.Size = New System.Drawing.Size(190, 21)
        Me.txtCompanyName.TabIndex = 9
        '
        'lblBusinessTitle
        '
        Me.lblBusinessTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblBusinessTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBusinessTitle.Location = New System.Drawing.Point(520, 147)
        Me.lblBusinessTitle.Name = "lblBusinessTitle"
        Me.lblBusinessTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBusinessTitle.Size = New System.Drawing.Size(90, 21)
        Me.lblBusinessTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBusinessTitle.TabIndex = 10
        Me.lblBusinessTitle.Text = "عنوان شغلی:"
        '
        'txtBusinessTitle
        '
        Me.txtBusinessTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtBusinessTitle.MaxLength = 100
        Me.txtBusinessTitle.Location = New System.Drawing.Point(325, 147)
        Me.txtBusinessTitle.Name = "txtBusinessTitle"
        Me.txtBusinessTitle.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBusinessTitle.Size = New System.Drawing.Size(190, 21)
        Me.txtBusinessTitle.TabIndex = 11
        '
        'lblEconomicCode
        '
        Me.lblEconomicCode.BackColor = System.Drawing.Color.Transparent
        Me.lblEconomicCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblEconomicCode.Location = New System.Drawing.Point(520, 174)
        Me.lblEconomicCode.Name = "lblEconomicCode"
        Me.lblEconomicCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblEconomicCode.Size = New System.Drawing.Size(90, 21)
        Me.lblEconomicCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEconomicCode.TabIndex = 12
        Me.lblEconomicCode.Text = "کد اقتصادی:"
        '
        'txtEconomicCode
        '
        Me.txtEconomicCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtEconomicCode.MaxLength = 50
        Me.txtEconomicCode.Location = New System.Drawing.Point(325, 174)
        Me.txtEconomicCode.Name = "txtEconomicCode"
        Me.txtEconomicCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtEconomicCode.Size = New System.Drawing.Size(190, 21)
        Me.txtEconomicCode.TabIndex = 13
        '
        'lblNationalCode
        '
        Me.lblNationalCode.BackColor = System.Drawing.Color.Transparent
        Me.lblNationalCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblNationalCode.Location = New System.Drawing.Point(520, 201)
        Me.lblNationalCode.Name = "lblNationalCode"
        Me.lblNationalCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblNationalCode.Size = New System.Drawing.Size(90, 21)
        Me.lblNationalCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNationalCode.TabIndex = 14
        Me.lblNationalCode.Text = "کد ملی:"
        '
        'txtNationalCode
        '
        Me.txtNationalCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNationalCode.MaxLength = 50
        Me.txtNationalCode.Location = New System.Drawing.Point(325, 201)
        Me.txtNationalCode.Name = "txtNationalCode"
        Me.txtNationalCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtNationalCode.Size = New System.Drawing.Size(190, 21)
        Me.txtNationalCode.TabIndex = 15
        '
        'lblPostalCode
        '
        Me.lblPostalCode.BackColor = System.Drawing.Color.Transparent
        Me.lblPostalCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPostalCode.Location = New System.Drawing.Point(520, 228)
        Me.lblPostalCode.Name = "lblPostalCode"
        Me.lblPostalCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPostalCode.Size = New System.Drawing.Size(90, 21)
        Me.lblPostalCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPostalCode.TabIndex = 16
        Me.lblPostalCode.Text = "کد پستی:"
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPostalCode.MaxLength = 50
        Me.txtPostalCode.Location = New System.Drawing.Point(325, 228)
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPostalCode.Size = New System.Drawing.Size(190, 21)
        Me.txtPostalCode.TabIndex = 17
        '
        'lblAccountNo
        '
        Me.lblAccountNo.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAccountNo.Location = New System.Drawing.Point(520, 255)
        Me.lblAccountNo.Name = "lblAccountNo"
        Me.lblAccountNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAccountNo.Size = New System.Drawing.Size(90, 21)
        Me.lblAccountNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAccountNo.TabIndex = 18
        Me.lblAccountNo.Text = "شماره حساب:"
        '
        'txtAccountNo
        '
        Me.txtAccountNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAccountNo.MaxLength = 50
        Me.txtAccountNo.Location = New System.Drawing.Point(325, 255)
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.txtAccountNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAccountNo.Size = New System.Drawing.Size(190, 21)
        Me.txtAccountNo.TabIndex = 19
        '
        'lblShabaNo
        '
        Me.lblShabaNo.BackColor = System.Drawing.Color.Transparent
        Me.lblShabaNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblShabaNo.Location = New System.Drawing.Point(520, 282)
        Me.lblShabaNo.Name = "lblShabaNo"
        Me.lblShabaNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblShabaNo.Size = New System.Drawing.Size(90, 21)
        Me.lblShabaNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblShabaNo.TabIndex = 20
        Me.lblShabaNo.Text = "شماره شبا:"
        '
        'txtShabaNo
        '
        Me.txtShabaNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtShabaNo.MaxLength = 50
        Me.txtShabaNo.Location = New System.Drawing.Point(325, 282)
        Me.txtShabaNo.Name = "txtShabaNo"
        Me.txtShabaNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtShabaNo.Size = New System.Drawing.Size(190, 21)
        Me.txtShabaNo.TabIndex = 21
        '
        'lblATMCardNo
        '
        Me.lblATMCardNo.BackColor = System.Drawing.Color.Transparent
        Me.lblATMCardNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblATMCardNo.Location = New System.Drawing.Point(520, 309)
        Me.lblATMCardNo.Name = "lblATMCardNo"
        Me.lblATMCardNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblATMCardNo.Size = New System.Drawing.Size(90, 21)
        Me.lblATMCardNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblATMCardNo.TabIndex = 22
        Me.lblATMCardNo.Text = "شماره کارت:"
        '
        'txtATMCardNo
        '
        Me.txtATMCardNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtATMCardNo.MaxLength = 50
        Me.txtATMCardNo.Location = New System.Drawing.Point(325, 309)
        Me.txtATMCardNo.Name = "txtATMCardNo"
        Me.txtATMCardNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtATMCardNo.Size = New System.Drawing.Size(190, 21)
        Me.txtATMCardNo.TabIndex = 23
        '
        'lblHTel
        '
        Me.lblHTel.BackColor = System.Drawing.Color.Transparent
        Me.lblHTel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblHTel.Location = New System.Drawing.Point(207, 12)
        Me.lblHTel.Name = "lblHTel"
        Me.lblHTel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHTel.Size = New System.Drawing.Size(90, 21)
        Me.lblHTel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHTel.TabIndex = 24
        Me.lblHTel.Text = "تلفن منزل:"
        '
        'txtHTel
        '
        Me.txtHTel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtHTel.MaxLength = 50
        Me.txtHTel.Location = New System.Drawing.Point(12, 12)
        Me.txtHTel.Name = "txtHTel"
        Me.txtHTel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtHTel.Size = New System.Drawing.Size(190, 21)
        Me.txtHTel.TabIndex = 25
        '
        'lblSTel
        '
        Me.lblSTel.BackColor = System.Drawing.Color.Transparent
        Me.lblSTel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSTel.Location = New System.Drawing.Point(207, 39)
        Me.lblSTel.Name = "lblSTel"
        Me.lblSTel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSTel.Size = New System.Drawing.Size(90, 21)
        Me.lblSTel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSTel.TabIndex = 26
        Me.lblSTel.Text = "تلفن محل کار:"
        '
        'txtSTel
        '
        Me.txtSTel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSTel.MaxLength = 50
        Me.txtSTel.Location = New System.Drawing.Point(12, 39)
        Me.txtSTel.Name = "txtSTel"
        Me.txtSTel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSTel.Size = New System.Drawing.Size(190, 21)
        Me.txtSTel.TabIndex = 27
        '
        'lblMTel
        '
        Me.lblMTel.BackColor = System.Drawing.Color.Transparent
        Me.lblMTel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMTel.Location = New System.Drawing.Point(207, 66)
        Me.lblMTel.Name = "lblMTel"
        Me.lblMTel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMTel.Size = New System.Drawing.Size(90, 21)
        Me.lblMTel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMTel.TabIndex = 28
        Me.lblMTel.Text = "موبایل:"
        '
        'txtMTel
        '
        Me.txtMTel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtMTel.MaxLength = 50
        Me.txtMTel.Location = New System.Drawing.Point(12, 66)
        Me.txtMTel.Name = "txtMTel"
        Me.txtMTel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMTel.Size = New System.Drawing.Size(190, 21)
        Me.txtMTel.TabIndex = 29
        '
        'lblFax
        '
        Me.lblFax.BackColor = System.Drawing.Color.Transparent
        Me.lblFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFax.Location = New System.Drawing.Point(207, 93)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFax.Size = New System.Drawing.Size(90, 21)
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFax.TabIndex = 30
        Me.lblFax.Text = "فکس:"
        '
        'txtFax
        '
        Me.txtFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtFax.MaxLength = 50
        Me.txtFax.Location = New System.Drawing.Point(12, 93)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFax.Size = New System.Drawing.Size(190, 21)
        Me.txtFax.TabIndex = 31
        '
        'lblHAddress
        '
        Me.lblHAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblHAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblHAddress.Location = New System.Drawing.Point(207, 120)
        Me.lblHAddress.Name = "lblHAddress"
        Me.lblHAddress.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHAddress.Size = New System.Drawing.Size(90, 21)
        Me.lblHAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHAddress.TabIndex = 32
        Me.lblHAddress.Text = "آدرس منزل:"
        '
        'txtHAddress
        '
        Me.txtHAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtHAddress.MaxLength = 250
        Me.txtHAddress.Location = New System.Drawing.Point(12, 120)
        Me.txtHAddress.Name = "txtHAddress"
        Me.txtHAddress.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtHAddress.Size = New System.Drawing.Size(190, 21)
        Me.txtHAddress.TabIndex = 33
        '
        'lblSAddress
        '
        Me.lblSAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblSAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSAddress.Location = New System.Drawing.Point(207, 147)
        Me.lblSAddress.Name = "lblSAddress"
        Me.lblSAddress.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSAddress.Size = New System.Drawing.Size(90, 21)
        Me.lblSAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSAddress.TabIndex = 34
        Me.lblSAddress.Text = "آدرس محل کار:"
        '
        'txtSAddress
        '
        Me.txtSAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSAddress.MaxLength = 250
        Me.txtSAddress.Location = New System.Drawing.Point(12, 147)
        Me.txtSAddress.Name = "txtSAddress"
        Me.txtSAddress.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSAddress.Size = New System.Drawing.Size(190, 21)
        Me.txtSAddress.TabIndex = 35
        '
        'lblCredit
        '
        Me.lblCredit.BackColor = System.Drawing.Color.Transparent
        Me.lblCredit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblCredit.Location = New System.Drawing.Point(207, 174)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCredit.Size = New System.Drawing.Size(90, 21)
        Me.lblCredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCredit.TabIndex = 36
        Me.lblCredit.Text = "سقف اعتباری:"
        '
        'txtCredit
        '
        Me.txtCredit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCredit.Location = New System.Drawing.Point(12, 174)
        Me.txtCredit.Name = "txtCredit"
        Me.txtCredit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCredit.Size = New System.Drawing.Size(190, 21)
        Me.txtCredit.TabIndex = 37
        '
        'lblPGName
        '
        Me.lblPGName.BackColor = System.Drawing.Color.Transparent
        Me.lblPGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPGName.Location = New System.Drawing.Point(207, 201)
        Me.lblPGName.Name = "lblPGName"
        Me.lblPGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPGName.Size = New System.Drawing.Size(90, 21)
        Me.lblPGName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPGName.TabIndex = 38
        Me.lblPGName.Text = "گروه:"
        '
        'cboPGName
        '
        Me.cboPGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPGName.FormattingEnabled = True
        Me.cboPGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPGName.Location = New System.Drawing.Point(12, 201)
        Me.cboPGName.Name = "cboPGName"
        Me.cboPGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPGName.Size = New System.Drawing.Size(190, 21)
        Me.cboPGName.TabIndex = 39
        '
        'lblFi
        '
        Me.lblFi.BackColor = System.Drawing.Color.Transparent
        Me.lblFi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFi.Location = New System.Drawing.Point(207, 228)
        Me.lblFi.Name = "lblFi"
        Me.lblFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFi.Size = New System.Drawing.Size(90, 21)
        Me.lblFi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFi.TabIndex = 40
        Me.lblFi.Text = "فی فروش:"
        '
        'cboFi
        '
        Me.cboFi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboFi.FormattingEnabled = True
        Me.cboFi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFi.Items.AddRange(New Object() {"في فروش1", "في فروش2", "في فروش3", "في فروش4", "في فروش5"})
        Me.cboFi.Location = New System.Drawing.Point(12, 228)
        Me.cboFi.Name = "cboFi"
        Me.cboFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboFi.Size = New System.Drawing.Size(190, 21)
        Me.cboFi.TabIndex = 41
        '
        'lblMtPercent
        '
        Me.lblMtPercent.BackColor = System.Drawing.Color.Transparent
        Me.lblMtPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblMtPercent.Location = New System.Drawing.Point(207, 255)
        Me.lblMtPercent.Name = "lblMtPercent"
        Me.lblMtPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblMtPercent.Size = New System.Drawing.Size(90, 21)
        Me.lblMtPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMtPercent.TabIndex = 42
        Me.lblMtPercent.Text = "درصد بازاریابی:"
        '
        'nudMtPercent
        '
        Me.nudMtPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.nudMtPercent.DecimalPlaces = 2
        Me.nudMtPercent.Location = New System.Drawing.Point(12, 255)
        Me.nudMtPercent.Name = "nudMtPercent"
        Me.nudMtPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudMtPercent.Size = New System.Drawing.Size(190, 21)
        Me.nudMtPercent.TabIndex = 43
        '
        'lblDiscountPercent
        '
        Me.lblDiscountPercent.BackColor = System.Drawing.Color.Transparent
        Me.lblDiscountPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDiscountPercent.Location = New System.Drawing.Point(207, 282)
        Me.lblDiscountPercent.Name = "lblDiscountPercent"
        Me.lblDiscountPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDiscountPercent.Size = New System.Drawing.Size(90, 21)
        Me.lblDiscountPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDiscountPercent.TabIndex = 44
        Me.lblDiscountPercent.Text = "درصد تخفیف:"
        '
        'nudDiscountPercent
        '
        Me.nudDiscountPercent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.nudDiscountPercent.DecimalPlaces = 2
        Me.nudDiscountPercent.Location = New System.Drawing.Point(12, 282)
        Me.nudDiscountPercent.Name = "nudDiscountPercent"
        Me.nudDiscountPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudDiscountPercent.Size = New System.Drawing.Size(190, 21)
        Me.nudDiscountPercent.TabIndex = 45
        '
        'chkBirthDate
        '
        Me.chkBirthDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBirthDate.Location = New System.Drawing.Point(187, 309)
        Me.chkBirthDate.Name = "chkBirthDate"
        Me.chkBirthDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkBirthDate.Size = New System.Drawing.Size(110, 21)
        Me.chkBirthDate.TabIndex = 46
        Me.chkBirthDate.Text = "تاریخ تولد:"
        Me.chkBirthDate.UseVisualStyleBackColor = True
        '
        'mskBirthDate
        '
        Me.mskBirthDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskBirthDate.BackColor = System.Drawing.Color.White
        Me.mskBirthDate.BorderColor = System.Drawing.Color.Black
        Me.mskBirthDate.EmptyPersianDate = ""
        Me.mskBirthDate.Enabled = False
        Me.mskBirthDate.Location = New System.Drawing.Point(12, 309)
        Me.mskBirthDate.Name = "mskBirthDate"
        Me.mskBirthDate.Size = New System.Drawing.Size(190, 21)
        Me.mskBirthDate.TabIndex = 47
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(520, 340)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(90, 21)
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDescription.TabIndex = 48
        Me.lblDescription.Text = "توضیحات:"
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDescription.MaxLength = 250
        Me.txtDescription.Location = New System.Drawing.Point(12, 340)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(503, 21)
        Me.txtDescription.TabIndex = 49
        '
        'chkActive
        '
        Me.chkActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(405, 370)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkActive.Size = New System.Drawing.Size(110, 21)
        Me.chkActive.TabIndex = 50
        Me.chkActive.Text = "فعال"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'chkIsDriver
        '
        Me.chkIsDriver.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsDriver.Location = New System.Drawing.Point(282, 370)
        Me.chkIsDriver.Name = "chkIsDriver"
        Me.chkIsDriver.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIsDriver.Size = New System.Drawing.Size(110, 21)
        Me.chkIsDriver.TabIndex = 51
        Me.chkIsDriver.Text = "راننده"
        Me.chkIsDriver.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.Location = New System.Drawing.Point(93, 398)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 52
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 398)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 53
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtID.Visible = False
        Me.txtID.Location = New System.Drawing.Point(570, 398)
        Me.txtID.Name = "txtID"
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtID.Size = New System.Drawing.Size(40, 21)
        Me.txtID.TabIndex = 54
        '
        'frmPInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(622, 430)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkIsDriver)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.mskBirthDate)
        Me.Controls.Add(Me.chkBirthDate)
        Me.Controls.Add(Me.nudDiscountPercent)
        Me.Controls.Add(Me.lblDiscountPercent)
        Me.Controls.Add(Me.nudMtPercent)
        Me.Controls.Add(Me.lblMtPercent)
        Me.Controls.Add(Me.cboFi)
        Me.Controls.Add(Me.lblFi)
        Me.Controls.Add(Me.cboPGName)
        Me.Controls.Add(Me.lblPGName)
        Me.Controls.Add(Me.txtCredit)
        Me.Controls.Add(Me.lblCredit)
        Me.Controls.Add(Me.txtSAddress)
        Me.Controls.Add(Me.lblSAddress)
        Me.Controls.Add(Me.txtHAddress)
        Me.Controls.Add(Me.lblHAddress)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.txtMTel)
        Me.Controls.Add(Me.lblMTel)
        Me.Controls.Add(Me.txtSTel)
        Me.Controls.Add(Me.lblSTel)
        Me.Controls.Add(Me.txtHTel)
        Me.Controls.Add(Me.lblHTel)
        Me.Controls.Add(Me.txtATMCardNo)
        Me.Controls.Add(Me.lblATMCardNo)
        Me.Controls.Add(Me.txtShabaNo)
        Me.Controls.Add(Me.lblShabaNo)
        Me.Controls.Add(Me.txtAccountNo)
        Me.Controls.Add(Me.lblAccountNo)
        Me.Controls.Add(Me.txtPostalCode)
        Me.Controls.Add(Me.lblPostalCode)
        Me.Controls.Add(Me.txtNationalCode)
        Me.Controls.Add(Me.lblNationalCode)
        Me.Controls.Add(Me.txtEconomicCode)
        Me.Controls.Add(Me.lblEconomicCode)
        Me.Controls.Add(Me.txtBusinessTitle)
        Me.Controls.Add(Me.lblBusinessTitle)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.txtNickName)
        Me.Controls.Add(Me.lblNickName)
        Me.Controls.Add(Me.txtPName)
        Me.Controls.Add(Me.lblPName)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.lblCode)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPInsert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "شخص جدید"
        CType(Me.nudMtPercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDiscountPercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents txtPName As System.Windows.Forms.TextBox
    Friend WithEvents lblNickName As System.Windows.Forms.Label
    Friend WithEvents txtNickName As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyName As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lblBusinessTitle As System.Windows.Forms.Label
    Friend WithEvents txtBusinessTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblEconomicCode As System.Windows.Forms.Label
    Friend WithEvents txtEconomicCode As System.Windows.Forms.TextBox
    Friend WithEvents lblNationalCode As System.Windows.Forms.Label
    Friend WithEvents txtNationalCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPostalCode As System.Windows.Forms.Label
    Friend WithEvents txtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountNo As System.Windows.Forms.Label
    Friend WithEvents txtAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents lblShabaNo As System.Windows.Forms.Label
    Friend WithEvents txtShabaNo As System.Windows.Forms.TextBox
    Friend WithEvents lblATMCardNo As System.Windows.Forms.Label
    Friend WithEvents txtATMCardNo As System.Windows.Forms.TextBox
    Friend WithEvents lblHTel As System.Windows.Forms.Label
    Friend WithEvents txtHTel As System.Windows.Forms.TextBox
    Friend WithEvents lblSTel As System.Windows.Forms.Label
    Friend WithEvents txtSTel As System.Windows.Forms.TextBox
    Friend WithEvents lblMTel As System.Windows.Forms.Label
    Friend WithEvents txtMTel As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents lblHAddress As System.Windows.Forms.Label
    Friend WithEvents txtHAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblSAddress As System.Windows.Forms.Label
    Friend WithEvents txtSAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents txtCredit As System.Windows.Forms.TextBox
    Friend WithEvents lblPGName As System.Windows.Forms.Label
    Friend WithEvents cboPGName As System.Windows.Forms.ComboBox
    Friend WithEvents lblFi As System.Windows.Forms.Label
    Friend WithEvents cboFi As System.Windows.Forms.ComboBox
    Friend WithEvents lblMtPercent As System.Windows.Forms.Label
    Friend WithEvents nudMtPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDiscountPercent As System.Windows.Forms.Label
    Friend WithEvents nudDiscountPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBirthDate As System.Windows.Forms.CheckBox
    Friend WithEvents mskBirthDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsDriver As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
End Class
