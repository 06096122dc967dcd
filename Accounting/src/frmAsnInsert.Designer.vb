<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAsnInsert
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
        Me.lblAmaliat = New System.Windows.Forms.Label()
        Me.cboAmaliat = New System.Windows.Forms.ComboBox()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.lblAType = New System.Windows.Forms.Label()
        Me.cboAType = New System.Windows.Forms.ComboBox()
        Me.lblSerialNo = New System.Windows.Forms.Label()
        Me.txtSerialNo = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblRDate = New System.Windows.Forms.Label()
        Me.mskRDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.lblBName = New System.Windows.Forms.Label()
        Me.txtBName = New System.Windows.Forms.TextBox()
        Me.lblAccountNo = New System.Windows.Forms.Label()
        Me.txtAccountNo = New System.Windows.Forms.TextBox()
        Me.lblAccountOwner = New System.Windows.Forms.Label()
        Me.txtAccountOwner = New System.Windows.Forms.TextBox()
        Me.lblBabat = New System.Windows.Forms.Label()
        Me.txtBabat = New System.Windows.Forms.TextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.chkReturn = New System.Windows.Forms.CheckBox()
        Me.lblOIDate = New System.Windows.Forms.Label()
        Me.mskOIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.lblOPName = New System.Windows.Forms.Label()
        Me.cboOPName = New System.Windows.Forms.ComboBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblAmaliat
        '
        Me.lblAmaliat.BackColor = System.Drawing.Color.Transparent
        Me.lblAmaliat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAmaliat.Location = New System.Drawing.Point(525, 12)
        Me.lblAmaliat.Name = "lblAmaliat"
        Me.lblAmaliat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmaliat.Size = New System.Drawing.Size(90, 21)
        Me.lblAmaliat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAmaliat.TabIndex = 0
        Me.lblAmaliat.Text = "عملیات:"
        '
        'cboAmaliat
        '
        Me.cboAmaliat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboAmaliat.FormattingEnabled = True
        Me.cboAmaliat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmaliat.Items.AddRange(New Object() {"دریافت", "پرداخت"})
        Me.cboAmaliat.Location = New System.Drawing.Point(320, 12)
        Me.cboAmaliat.Name = "cboAmaliat"
        Me.cboAmaliat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboAmaliat.Size = New System.Drawing.Size(200, 21)
        Me.cboAmaliat.TabIndex = 1
        '
        'lblIDate
        '
        Me.lblIDate.BackColor = System.Drawing.Color.Transparent
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.Location = New System.Drawing.Point(525, 39)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblIDate.Size = New System.Drawing.Size(90, 21)
        Me.lblIDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIDate.TabIndex = 2
        Me.lblIDate.Text = "تاریخ:"
        '
        'mskIDate
        '
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Location = New System.Drawing.Point(320, 39)
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.Size = New System.Drawing.Size(200, 21)
        Me.mskIDate.TabIndex = 3
        '
        'lblPName
        '
        Me.lblPName.BackColor = System.Drawing.Color.Transparent
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPName.Location = New System.Drawing.Point(525, 66)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(90, 21)
        Me.lblPName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPName.TabIndex = 4
        Me.lblPName.Text = "شخص:"
        '
        'cboPName
        '
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(320, 66)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPName.Size = New System.Drawing.Size(200, 21)
        Me.cboPName.TabIndex = 5
        '
        'lblAType
        '
        Me.lblAType.BackColor = System.Drawing.Color.Transparent
        Me.lblAType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAType.Location = New System.Drawing.Point(525, 93)
        Me.lblAType.Name = "lblAType"
        Me.lblAType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAType.Size = New System.Drawing.Size(90, 21)
        Me.lblAType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAType.TabIndex = 6
        Me.lblAType.Text = "نوع ضمانت:"
        '
        'cboAType
        '
        Me.cboAType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboAType.FormattingEnabled = True
        Me.cboAType.MaxLength = 50
        Me.cboAType.Location = New System.Drawing.Point(320, 93)
        Me.cboAType.Name = "cboAType"
        Me.cboAType.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboAType.Size = New System.Drawing.Size(200, 21)
        Me.cboAType.TabIndex = 7
        '
        'lblSerialNo
        '
        Me.lblSerialNo.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSerialNo.Location = New System.Drawing.Point(525, 120)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSerialNo.Size = New System.Drawing.Size(90, 21)
        Me.lblSerialNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSerialNo.TabIndex = 8
        Me.lblSerialNo.Text = "شماره سریال:"
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSerialNo.MaxLength = 50
        Me.txtSerialNo.Location = New System.Drawing.Point(320, 120)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSerialNo.Size = New System.Drawing.Size(200, 21)
        Me.txtSerialNo.TabIndex = 9
        '
        'lblAmount
        '
        Me.lblAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(525, 147)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmount.Size = New System.Drawing.Size(90, 21)
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAmount.TabIndex = 10
        Me.lblAmount.Text = "مبلغ:"
        '
        'txtAmount
        '
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.Location = New System.Drawing.Point(320, 147)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(200, 21)
        Me.txtAmount.TabIndex = 11
        '
        'lblRDate
        '
        Me.lblRDate.BackColor = System.Drawing.Color.Transparent
        Me.lblRDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblRDate.Location = New System.Drawing.Point(525, 174)
        Me.lblRDate.Name = "lblRDate"
        Me.lblRDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblRDate.Size = New System.Drawing.Size(90, 21)
        Me.lblRDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRDate.TabIndex = 12
        Me.lblRDate.Text = "سررسید:"
        '
        'mskRDate
        '
        Me.mskRDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskRDate.BackColor = System.Drawing.Color.White
        Me.mskRDate.BorderColor = System.Drawing.Color.Black
        Me.mskRDate.EmptyPersianDate = ""
        Me.mskRDate.Location = New System.Drawing.Point(320, 174)
        Me.mskRDate.Name = "mskRDate"
        Me.mskRDate.Size = New System.Drawing.Size(200, 21)
        Me.mskRDate.TabIndex = 13
        '
        'lblBName
        '
        Me.lblBName.BackColor = System.Drawing.Color.Transparent
        Me.lblBName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBName.Location = New System.Drawing.Point(217, 12)
        Me.lblBName.Name = "lblBName"
        Me.lblBName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBName.Size = New System.Drawing.Size(90, 21)
        Me.lblBName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBName.TabIndex = 14
        Me.lblBName.Text = "بانک:"
        '
        'txtBName
        '
        Me.txtBName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtBName.MaxLength = 50
        Me.txtBName.Location = New System.Drawing.Point(12, 12)
        Me.txtBName.Name = "txtBName"
        Me.txtBName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBName.Size = New System.Drawing.Size(200, 21)
        Me.txtBName.TabIndex = 15
        '
        'lblAccountNo
        '
        Me.lblAccountNo.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAccountNo.Location = New System.Drawing.Point(217, 39)
        Me.lblAccountNo.Name = "lblAccountNo"
        Me.lblAccountNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAccountNo.Size = New System.Drawing.Size(90, 21)
        Me.lblAccountNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAccountNo.TabIndex = 16
        Me.lblAccountNo.Text = "شماره حساب:"
        '
        'txtAccountNo
        '
        Me.txtAccountNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAccountNo.MaxLength = 50
        Me.txtAccountNo.Location = New System.Drawing.Point(12, 39)
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.txtAccountNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAccountNo.Size = New System.Drawing.Size(200, 21)
        Me.txtAccountNo.TabIndex = 17
        '
        'lblAccountOwner
        '
        Me.lblAccountOwner.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountOwner.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAccountOwner.Location = New System.Drawing.Point(217, 66)
        Me.lblAccountOwner.Name = "lblAccountOwner"
        Me.lblAccountOwner.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAccountOwner.Size = New System.Drawing.Size(90, 21)
        Me.lblAccountOwner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAccountOwner.TabIndex = 18
        Me.lblAccountOwner.Text = "صاحب حساب:"
        '
        'txtAccountOwner
        '
        Me.txtAccountOwner.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAccountOwner.MaxLength = 100
        Me.txtAccountOwner.Location = New System.Drawing.Point(12, 66)
        Me.txtAccountOwner.Name = "txtAccountOwner"
        Me.txtAccountOwner.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAccountOwner.Size = New System.Drawing.Size(200, 21)
        Me.txtAccountOwner.TabIndex = 19
        '
        'lblBabat
        '
        Me.lblBabat.BackColor = System.Drawing.Color.Transparent
        Me.lblBabat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBabat.Location = New System.Drawing.Point(217, 93)
        Me.lblBabat.Name = "lblBabat"
        Me.lblBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBabat.Size = New System.Drawing.Size(90, 21)
        Me.lblBabat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBabat.TabIndex = 20
        Me.lblBabat.Text = "بابت:"
        '
        'txtBabat
        '
        Me.txtBabat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtBabat.MaxLength = 100
        Me.txtBabat.Location = New System.Drawing.Point(12, 93)
        Me.txtBabat.Name = "txtBabat"
        Me.txtBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBabat.Size = New System.Drawing.Size(200, 21)
        Me.txtBabat.TabIndex = 21
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.Color.Transparent
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblState.Location = New System.Drawing.Point(217, 120)
        Me.lblState.Name = "lblState"
        Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblState.Size = New System.Drawing.Size(90, 21)
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblState.TabIndex = 22
        Me.lblState.Text = "وضعیت:"
        '
        'cboState
        '
        Me.cboState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.MaxLength = 50
        Me.cboState.Location = New System.Drawing.Point(12, 120)
        Me.cboState.Name = "cboState"
        Me.cboState.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboState.Size = New System.Drawing.Size(200, 21)
        Me.cboState.TabIndex = 23
        '
        'chkReturn
        '
        Me.chkReturn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkReturn.Location = New System.Drawing.Point(102, 147)
        Me.chkReturn.Name = "chkReturn"
        Me.chkReturn.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkReturn.Size = New System.Drawing.Size(110, 21)
        Me.chkReturn.TabIndex = 24
        Me.chkReturn.Text = "مرجوع شده"
        Me.chkReturn.UseVisualStyleBackColor = True
        '
        'lblOIDate
        '
        Me.lblOIDate.BackColor = System.Drawing.Color.Transparent
        Me.lblOIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblOIDate.Location = New System.Drawing.Point(217, 174)
        Me.lblOIDate.Name = "lblOIDate"
        Me.lblOIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblOIDate.Size = New System.Drawing.Size(90, 21)
        Me.lblOIDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOIDate.TabIndex = 25
        Me.lblOIDate.Text = "تاریخ مرجوع:"
        '
        'mskOIDate
        '
        Me.mskOIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskOIDate.BackColor = System.Drawing.Color.White
        Me.mskOIDate.BorderColor = System.Drawing.Color.Black
        Me.mskOIDate.EmptyPersianDate = ""
        Me.mskOIDate.Enabled = False
        Me.mskOIDate.Location = New System.Drawing.Point(12, 174)
        Me.mskOIDate.Name = "mskOIDate"
        Me.mskOIDate.Size = New System.Drawing.Size(200, 21)
        Me.mskOIDate.TabIndex = 26
        '
        'lblOPName
        '
        Me.lblOPName.BackColor = System.Drawing.Color.Transparent
        Me.lblOPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblOPName.Location = New System.Drawing.Point(217, 201)
        Me.lblOPName.Name = "lblOPName"
        Me.lblOPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblOPName.Size = New System.Drawing.Size(90, 21)
        Me.lblOPName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOPName.TabIndex = 27
        Me.lblOPName.Text = "مرجوع شده به:"
        '
        'cboOPName
        '
        Me.cboOPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboOPName.FormattingEnabled = True
        Me.cboOPName.Enabled = False
        Me.cboOPName.Location = New System.Drawing.Point(12, 201)
        Me.cboOPName.Name = "cboOPName"
        Me.cboOPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboOPName.Size = New System.Drawing.Size(200, 21)
        Me.cboOPName.TabIndex = 28
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(525, 232)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(90, 21)
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDescription.TabIndex = 29
        Me.lblDescription.Text = "توضیحات:"
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDescription.MaxLength = 250
        Me.txtDescription.Location = New System.Drawing.Point(12, 232)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(508, 21)
        Me.txtDescription.TabIndex = 30
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.Location = New System.Drawing.Point(93, 264)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 31
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 264)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 32
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtID.Visible = False
        Me.txtID.Location = New System.Drawing.Point(575, 264)
        Me.txtID.Name = "txtID"
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtID.Size = New System.Drawing.Size(40, 21)
        Me.txtID.TabIndex = 33
        '
        'frmAsnInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(627, 296)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.cboOPName)
        Me.Controls.Add(Me.lblOPName)
        Me.Controls.Add(Me.mskOIDate)
        Me.Controls.Add(Me.lblOIDate)
        Me.Controls.Add(Me.chkReturn)
        Me.Controls.Add(Me.cboState)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.txtBabat)
        Me.Controls.Add(Me.lblBabat)
        Me.Controls.Add(Me.txtAccountOwner)
        Me.Controls.Add(Me.lblAccountOwner)
        Me.Controls.Add(Me.txtAccountNo)
        Me.Controls.Add(Me.lblAccountNo)
        Me.Controls.Add(Me.txtBName)
        Me.Controls.Add(Me.lblBName)
        Me.Controls.Add(Me.mskRDate)
        Me.Controls.Add(Me.lblRDate)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtSerialNo)
        Me.Controls.Add(Me.lblSerialNo)
        Me.Controls.Add(Me.cboAType)
        Me.Controls.Add(Me.lblAType)
        Me.Controls.Add(Me.cboPName)
        Me.Controls.Add(Me.lblPName)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.lblIDate)
        Me.Controls.Add(Me.cboAmaliat)
        Me.Controls.Add(Me.lblAmaliat)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAsnInsert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "چک/سند ضمانتی"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAmaliat As System.Windows.Forms.Label
    Friend WithEvents cboAmaliat As System.Windows.Forms.ComboBox
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents lblAType As System.Windows.Forms.Label
    Friend WithEvents cboAType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSerialNo As System.Windows.Forms.Label
    Friend WithEvents txtSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblRDate As System.Windows.Forms.Label
    Friend WithEvents mskRDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblBName As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountNo As System.Windows.Forms.Label
    Friend WithEvents txtAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountOwner As System.Windows.Forms.Label
    Friend WithEvents txtAccountOwner As System.Windows.Forms.TextBox
    Friend WithEvents lblBabat As System.Windows.Forms.Label
    Friend WithEvents txtBabat As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents chkReturn As System.Windows.Forms.CheckBox
    Friend WithEvents lblOIDate As System.Windows.Forms.Label
    Friend WithEvents mskOIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblOPName As System.Windows.Forms.Label
    Friend WithEvents cboOPName As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
End Class
