<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCredit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCredit))
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.cboAmaliat = New System.Windows.Forms.ComboBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.lblAmaliat = New System.Windows.Forms.Label()
        Me.txtSanadID = New System.Windows.Forms.TextBox()
        Me.cboBabat = New System.Windows.Forms.ComboBox()
        Me.lblBabat = New System.Windows.Forms.Label()
        Me.lblSanadID = New System.Windows.Forms.Label()
        Me.txtCrID = New System.Windows.Forms.TextBox()
        Me.chkRDate = New System.Windows.Forms.CheckBox()
        Me.txtLength = New System.Windows.Forms.TextBox()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.rdbCredit = New System.Windows.Forms.RadioButton()
        Me.rdbTaghsit = New System.Windows.Forms.RadioButton()
        Me.dtp = New FreeControls.PersianDateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.mskRDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(25, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(505, 1)
        Me.Label9.TabIndex = 18
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(22, 202)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(103, 202)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 16
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(22, 158)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(443, 21)
        Me.txtDescription.TabIndex = 15
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(22, 77)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(163, 21)
        Me.txtAmount.TabIndex = 9
        '
        'cboPName
        '
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(22, 50)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPName.Size = New System.Drawing.Size(163, 21)
        Me.cboPName.TabIndex = 5
        '
        'cboAmaliat
        '
        Me.cboAmaliat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboAmaliat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmaliat.FormattingEnabled = True
        Me.cboAmaliat.Items.AddRange(New Object() {"دریافت", "پرداخت"})
        Me.cboAmaliat.Location = New System.Drawing.Point(358, 10)
        Me.cboAmaliat.Name = "cboAmaliat"
        Me.cboAmaliat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboAmaliat.Size = New System.Drawing.Size(121, 21)
        Me.cboAmaliat.TabIndex = 1
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(486, 161)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(47, 13)
        Me.lblDescription.TabIndex = 14
        Me.lblDescription.Text = "توضیحات"
        '
        'lblPName
        '
        Me.lblPName.AutoSize = True
        Me.lblPName.Location = New System.Drawing.Point(189, 54)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(54, 13)
        Me.lblPName.TabIndex = 4
        Me.lblPName.Text = "نام شخص"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(189, 81)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmount.Size = New System.Drawing.Size(27, 13)
        Me.lblAmount.TabIndex = 8
        Me.lblAmount.Text = "مبلغ"
        '
        'lblIDate
        '
        Me.lblIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIDate.AutoSize = True
        Me.lblIDate.Location = New System.Drawing.Point(505, 53)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblIDate.Size = New System.Drawing.Size(28, 13)
        Me.lblIDate.TabIndex = 2
        Me.lblIDate.Text = "تاریخ"
        '
        'lblAmaliat
        '
        Me.lblAmaliat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAmaliat.AutoSize = True
        Me.lblAmaliat.Location = New System.Drawing.Point(492, 13)
        Me.lblAmaliat.Name = "lblAmaliat"
        Me.lblAmaliat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmaliat.Size = New System.Drawing.Size(41, 13)
        Me.lblAmaliat.TabIndex = 0
        Me.lblAmaliat.Text = "عملیات"
        '
        'txtSanadID
        '
        Me.txtSanadID.Enabled = False
        Me.txtSanadID.Location = New System.Drawing.Point(22, 131)
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSanadID.Size = New System.Drawing.Size(163, 21)
        Me.txtSanadID.TabIndex = 21
        '
        'cboBabat
        '
        Me.cboBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBabat.Enabled = False
        Me.cboBabat.FormattingEnabled = True
        Me.cboBabat.Location = New System.Drawing.Point(280, 131)
        Me.cboBabat.Name = "cboBabat"
        Me.cboBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboBabat.Size = New System.Drawing.Size(185, 21)
        Me.cboBabat.TabIndex = 27
        '
        'lblBabat
        '
        Me.lblBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBabat.AutoSize = True
        Me.lblBabat.Location = New System.Drawing.Point(507, 134)
        Me.lblBabat.Name = "lblBabat"
        Me.lblBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBabat.Size = New System.Drawing.Size(26, 13)
        Me.lblBabat.TabIndex = 24
        Me.lblBabat.Text = "بابت"
        '
        'lblSanadID
        '
        Me.lblSanadID.AutoSize = True
        Me.lblSanadID.Location = New System.Drawing.Point(189, 134)
        Me.lblSanadID.Name = "lblSanadID"
        Me.lblSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSanadID.Size = New System.Drawing.Size(52, 13)
        Me.lblSanadID.TabIndex = 23
        Me.lblSanadID.Text = "طبق سند"
        '
        'txtCrID
        '
        Me.txtCrID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCrID.Location = New System.Drawing.Point(201, 204)
        Me.txtCrID.Name = "txtCrID"
        Me.txtCrID.Size = New System.Drawing.Size(22, 21)
        Me.txtCrID.TabIndex = 28
        Me.txtCrID.Visible = False
        '
        'chkRDate
        '
        Me.chkRDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRDate.AutoSize = True
        Me.chkRDate.Checked = True
        Me.chkRDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRDate.Location = New System.Drawing.Point(466, 79)
        Me.chkRDate.Name = "chkRDate"
        Me.chkRDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkRDate.Size = New System.Drawing.Size(67, 17)
        Me.chkRDate.TabIndex = 6
        Me.chkRDate.Text = "سررسيد"
        Me.chkRDate.UseVisualStyleBackColor = True
        '
        'txtLength
        '
        Me.txtLength.Enabled = False
        Me.txtLength.Location = New System.Drawing.Point(51, 104)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtLength.Size = New System.Drawing.Size(134, 21)
        Me.txtLength.TabIndex = 48
        Me.txtLength.Text = "0"
        '
        'txtQuantity
        '
        Me.txtQuantity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuantity.Enabled = False
        Me.txtQuantity.Location = New System.Drawing.Point(409, 104)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtQuantity.Size = New System.Drawing.Size(56, 21)
        Me.txtQuantity.TabIndex = 48
        Me.txtQuantity.Text = "0"
        '
        'rdbCredit
        '
        Me.rdbCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbCredit.AutoSize = True
        Me.rdbCredit.Checked = True
        Me.rdbCredit.Location = New System.Drawing.Point(250, 11)
        Me.rdbCredit.Name = "rdbCredit"
        Me.rdbCredit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbCredit.Size = New System.Drawing.Size(60, 17)
        Me.rdbCredit.TabIndex = 49
        Me.rdbCredit.TabStop = True
        Me.rdbCredit.Text = "اعتباری"
        Me.rdbCredit.UseVisualStyleBackColor = True
        '
        'rdbTaghsit
        '
        Me.rdbTaghsit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdbTaghsit.AutoSize = True
        Me.rdbTaghsit.Location = New System.Drawing.Point(186, 11)
        Me.rdbTaghsit.Name = "rdbTaghsit"
        Me.rdbTaghsit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbTaghsit.Size = New System.Drawing.Size(58, 17)
        Me.rdbTaghsit.TabIndex = 49
        Me.rdbTaghsit.Text = "تقسیط"
        Me.rdbTaghsit.UseVisualStyleBackColor = True
        '
        'dtp
        '
        Me.dtp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtp.BackColor = System.Drawing.Color.White
        Me.dtp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.dtp.Location = New System.Drawing.Point(243, 207)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(80, 18)
        Me.dtp.TabIndex = 50
        Me.dtp.Text = "PersianDateTimePicker1"
        Me.dtp.Value = CType(resources.GetObject("dtp.Value"), FreeControls.PersianDate)
        Me.dtp.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(470, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "تعداد اقساط"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(189, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "فاصله اقساط"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "روز"
        '
        'mskIDate
        '
        Me.mskIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.White
        Me.mskIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskIDate.Day = 26
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.Location = New System.Drawing.Point(248, 50)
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
        'mskRDate
        '
        Me.mskRDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskRDate.BackColor = System.Drawing.Color.White
        Me.mskRDate.BorderColor = System.Drawing.Color.Black
        Me.mskRDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.White
        Me.mskRDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskRDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskRDate.Day = 26
        Me.mskRDate.EmptyPersianDate = ""
        Me.mskRDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskRDate.Location = New System.Drawing.Point(248, 77)
        Me.mskRDate.Month = 2
        Me.mskRDate.Name = "mskRDate"
        Me.mskRDate.SelectedDate = "1399/02/26"
        Me.mskRDate.ShowLongDateString = True
        Me.mskRDate.Size = New System.Drawing.Size(217, 21)
        Me.mskRDate.TabIndex = 7
        Me.mskRDate.Year = 1399
        '
        'frmCredit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(542, 237)
        Me.Controls.Add(Me.mskRDate)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.rdbTaghsit)
        Me.Controls.Add(Me.rdbCredit)
        Me.Controls.Add(Me.cboAmaliat)
        Me.Controls.Add(Me.chkRDate)
        Me.Controls.Add(Me.txtLength)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.lblAmaliat)
        Me.Controls.Add(Me.txtCrID)
        Me.Controls.Add(Me.lblIDate)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.cboBabat)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblBabat)
        Me.Controls.Add(Me.lblPName)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblSanadID)
        Me.Controls.Add(Me.cboPName)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtSanadID)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmCredit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "اعتباری"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents cboAmaliat As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents lblAmaliat As System.Windows.Forms.Label
    Friend WithEvents txtSanadID As System.Windows.Forms.TextBox
    Friend WithEvents cboBabat As System.Windows.Forms.ComboBox
    Friend WithEvents lblBabat As System.Windows.Forms.Label
    Friend WithEvents lblSanadID As System.Windows.Forms.Label
    Friend WithEvents txtCrID As System.Windows.Forms.TextBox
    Friend WithEvents chkRDate As System.Windows.Forms.CheckBox
    Friend WithEvents txtLength As TextBox
    Friend WithEvents txtQuantity As TextBox
    Friend WithEvents rdbCredit As RadioButton
    Friend WithEvents rdbTaghsit As RadioButton
    Friend WithEvents dtp As FreeControls.PersianDateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents mskRDate As ZalleNix.Utility.Controls.DatePicker
End Class
