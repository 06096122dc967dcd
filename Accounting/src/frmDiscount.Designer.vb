<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscount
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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblPart = New System.Windows.Forms.Label()
        Me.cboPart = New System.Windows.Forms.ComboBox()
        Me.cboAmaliat = New System.Windows.Forms.ComboBox()
        Me.txtSanadID = New System.Windows.Forms.TextBox()
        Me.cboBabat = New System.Windows.Forms.ComboBox()
        Me.lblBabat = New System.Windows.Forms.Label()
        Me.lblSanadID = New System.Windows.Forms.Label()
        Me.lblAmaliat = New System.Windows.Forms.Label()
        Me.txtDcID = New System.Windows.Forms.TextBox()
        Me.nudDiscount = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        CType(Me.nudDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 181)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(93, 181)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 18
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(12, 143)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(300, 21)
        Me.txtDescription.TabIndex = 15
        '
        'txtAmount
        '
        Me.txtAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAmount.Enabled = False
        Me.txtAmount.Location = New System.Drawing.Point(12, 89)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(190, 21)
        Me.txtAmount.TabIndex = 9
        '
        'cboPName
        '
        Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(95, 62)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPName.Size = New System.Drawing.Size(217, 21)
        Me.cboPName.TabIndex = 5
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(314, 146)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(51, 13)
        Me.lblDescription.TabIndex = 14
        Me.lblDescription.Text = "توضیحات:"
        '
        'lblPName
        '
        Me.lblPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPName.AutoSize = True
        Me.lblPName.Location = New System.Drawing.Point(314, 66)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(42, 13)
        Me.lblPName.TabIndex = 4
        Me.lblPName.Text = "شخص:"
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(314, 40)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDate.Size = New System.Drawing.Size(32, 13)
        Me.lblDate.TabIndex = 2
        Me.lblDate.Text = "تاریخ:"
        '
        'lblPart
        '
        Me.lblPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPart.AutoSize = True
        Me.lblPart.Location = New System.Drawing.Point(314, 184)
        Me.lblPart.Name = "lblPart"
        Me.lblPart.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPart.Size = New System.Drawing.Size(35, 13)
        Me.lblPart.TabIndex = 16
        Me.lblPart.Text = "بخش:"
        '
        'cboPart
        '
        Me.cboPart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPart.FormattingEnabled = True
        Me.cboPart.Location = New System.Drawing.Point(188, 181)
        Me.cboPart.Name = "cboPart"
        Me.cboPart.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPart.Size = New System.Drawing.Size(124, 21)
        Me.cboPart.TabIndex = 17
        '
        'cboAmaliat
        '
        Me.cboAmaliat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboAmaliat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmaliat.FormattingEnabled = True
        Me.cboAmaliat.Items.AddRange(New Object() {"دریافت", "پرداخت"})
        Me.cboAmaliat.Location = New System.Drawing.Point(95, 8)
        Me.cboAmaliat.Name = "cboAmaliat"
        Me.cboAmaliat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboAmaliat.Size = New System.Drawing.Size(217, 21)
        Me.cboAmaliat.TabIndex = 1
        '
        'txtSanadID
        '
        Me.txtSanadID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSanadID.Enabled = False
        Me.txtSanadID.Location = New System.Drawing.Point(12, 116)
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSanadID.Size = New System.Drawing.Size(101, 21)
        Me.txtSanadID.TabIndex = 13
        '
        'cboBabat
        '
        Me.cboBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBabat.Enabled = False
        Me.cboBabat.FormattingEnabled = True
        Me.cboBabat.Location = New System.Drawing.Point(185, 116)
        Me.cboBabat.Name = "cboBabat"
        Me.cboBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboBabat.Size = New System.Drawing.Size(127, 21)
        Me.cboBabat.TabIndex = 11
        '
        'lblBabat
        '
        Me.lblBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBabat.AutoSize = True
        Me.lblBabat.Location = New System.Drawing.Point(314, 119)
        Me.lblBabat.Name = "lblBabat"
        Me.lblBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBabat.Size = New System.Drawing.Size(30, 13)
        Me.lblBabat.TabIndex = 10
        Me.lblBabat.Text = "بابت:"
        '
        'lblSanadID
        '
        Me.lblSanadID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSanadID.AutoSize = True
        Me.lblSanadID.Location = New System.Drawing.Point(119, 119)
        Me.lblSanadID.Name = "lblSanadID"
        Me.lblSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSanadID.Size = New System.Drawing.Size(56, 13)
        Me.lblSanadID.TabIndex = 12
        Me.lblSanadID.Text = "طبق سند:"
        '
        'lblAmaliat
        '
        Me.lblAmaliat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAmaliat.AutoSize = True
        Me.lblAmaliat.Location = New System.Drawing.Point(314, 11)
        Me.lblAmaliat.Name = "lblAmaliat"
        Me.lblAmaliat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmaliat.Size = New System.Drawing.Size(45, 13)
        Me.lblAmaliat.TabIndex = 0
        Me.lblAmaliat.Text = "عملیات:"
        '
        'txtDcID
        '
        Me.txtDcID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDcID.Location = New System.Drawing.Point(12, 9)
        Me.txtDcID.Name = "txtDcID"
        Me.txtDcID.Size = New System.Drawing.Size(56, 21)
        Me.txtDcID.TabIndex = 20
        Me.txtDcID.Visible = False
        '
        'nudDiscount
        '
        Me.nudDiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudDiscount.DecimalPlaces = 2
        Me.nudDiscount.Enabled = False
        Me.nudDiscount.Location = New System.Drawing.Point(249, 90)
        Me.nudDiscount.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudDiscount.Name = "nudDiscount"
        Me.nudDiscount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudDiscount.Size = New System.Drawing.Size(63, 21)
        Me.nudDiscount.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(314, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "درصدي:"
        '
        'lblAmount
        '
        Me.lblAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(208, 92)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmount.Size = New System.Drawing.Size(35, 13)
        Me.lblAmount.TabIndex = 8
        Me.lblAmount.Text = "ريالي:"
        '
        'mskIDate
        '
        Me.mskIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Office_2016_Colorful
        Me.mskIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskIDate.Day = 26
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.Location = New System.Drawing.Point(95, 35)
        Me.mskIDate.Month = 2
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.SelectedDate = "1399/02/26"
        Me.mskIDate.ReadOnlyDate = True
        Me.mskIDate.ShowLongDateString = True
        Me.mskIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskIDate.TabIndex = 3
        Me.mskIDate.TabStop = False
        Me.mskIDate.Year = 1399
        '
        'frmDiscount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 211)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.nudDiscount)
        Me.Controls.Add(Me.txtDcID)
        Me.Controls.Add(Me.cboBabat)
        Me.Controls.Add(Me.lblBabat)
        Me.Controls.Add(Me.lblSanadID)
        Me.Controls.Add(Me.txtSanadID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.cboPart)
        Me.Controls.Add(Me.cboAmaliat)
        Me.Controls.Add(Me.cboPName)
        Me.Controls.Add(Me.lblPart)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblAmaliat)
        Me.Controls.Add(Me.lblPName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.lblDate)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmDiscount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تخفیف"
        CType(Me.nudDiscount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblPart As System.Windows.Forms.Label
    Friend WithEvents cboPart As System.Windows.Forms.ComboBox
    Friend WithEvents cboAmaliat As System.Windows.Forms.ComboBox
    Friend WithEvents txtSanadID As System.Windows.Forms.TextBox
    Friend WithEvents cboBabat As System.Windows.Forms.ComboBox
    Friend WithEvents lblBabat As System.Windows.Forms.Label
    Friend WithEvents lblSanadID As System.Windows.Forms.Label
    Friend WithEvents lblAmaliat As System.Windows.Forms.Label
    Friend WithEvents txtDcID As System.Windows.Forms.TextBox
    Friend WithEvents nudDiscount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
End Class
