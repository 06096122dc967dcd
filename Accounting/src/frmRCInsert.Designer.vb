<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRCInsert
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
        Me.lblSanadID = New System.Windows.Forms.Label()
        Me.txtSanadID = New System.Windows.Forms.TextBox()
        Me.lblSerialNo = New System.Windows.Forms.Label()
        Me.txtSerialNo = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblRDate = New System.Windows.Forms.Label()
        Me.mskRDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.lblBName = New System.Windows.Forms.Label()
        Me.txtBName = New System.Windows.Forms.TextBox()
        Me.lblAccountNo = New System.Windows.Forms.Label()
        Me.txtAccountNo = New System.Windows.Forms.TextBox()
        Me.lblAccountOwner = New System.Windows.Forms.Label()
        Me.txtAccountOwner = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblSanadID
        '
        Me.lblSanadID.BackColor = System.Drawing.Color.Transparent
        Me.lblSanadID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSanadID.Location = New System.Drawing.Point(247, 12)
        Me.lblSanadID.Name = "lblSanadID"
        Me.lblSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSanadID.Size = New System.Drawing.Size(95, 21)
        Me.lblSanadID.TabIndex = 0
        Me.lblSanadID.Text = "شماره سند:"
        Me.lblSanadID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSanadID
        '
        Me.txtSanadID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSanadID.ReadOnly = True
        Me.txtSanadID.TabStop = False
        Me.txtSanadID.Location = New System.Drawing.Point(12, 12)
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSanadID.Size = New System.Drawing.Size(100, 21)
        Me.txtSanadID.TabIndex = 1
        '
        'lblSerialNo
        '
        Me.lblSerialNo.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSerialNo.Location = New System.Drawing.Point(247, 39)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSerialNo.Size = New System.Drawing.Size(95, 21)
        Me.lblSerialNo.TabIndex = 2
        Me.lblSerialNo.Text = "شماره چک:"
        Me.lblSerialNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSerialNo.MaxLength = 100
        Me.txtSerialNo.Location = New System.Drawing.Point(12, 39)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSerialNo.Size = New System.Drawing.Size(230, 21)
        Me.txtSerialNo.TabIndex = 3
        '
        'lblAmount
        '
        Me.lblAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(247, 66)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmount.Size = New System.Drawing.Size(95, 21)
        Me.lblAmount.TabIndex = 4
        Me.lblAmount.Text = "مبلغ:"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAmount
        '
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.Location = New System.Drawing.Point(12, 66)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(230, 21)
        Me.txtAmount.TabIndex = 5
        '
        'lblRDate
        '
        Me.lblRDate.BackColor = System.Drawing.Color.Transparent
        Me.lblRDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblRDate.Location = New System.Drawing.Point(247, 93)
        Me.lblRDate.Name = "lblRDate"
        Me.lblRDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblRDate.Size = New System.Drawing.Size(95, 21)
        Me.lblRDate.TabIndex = 6
        Me.lblRDate.Text = "سررسید:"
        Me.lblRDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mskRDate
        '
        Me.mskRDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskRDate.BackColor = System.Drawing.Color.White
        Me.mskRDate.BorderColor = System.Drawing.Color.Black
        Me.mskRDate.EmptyPersianDate = ""
        Me.mskRDate.Location = New System.Drawing.Point(12, 93)
        Me.mskRDate.Name = "mskRDate"
        Me.mskRDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.mskRDate.Size = New System.Drawing.Size(230, 21)
        Me.mskRDate.TabIndex = 7
        '
        'lblPName
        '
        Me.lblPName.BackColor = System.Drawing.Color.Transparent
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPName.Location = New System.Drawing.Point(247, 120)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(95, 21)
        Me.lblPName.TabIndex = 8
        Me.lblPName.Text = "صاحب چک:"
        Me.lblPName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPName
        '
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(12, 120)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPName.Size = New System.Drawing.Size(230, 21)
        Me.cboPName.TabIndex = 9
        '
        'lblBName
        '
        Me.lblBName.BackColor = System.Drawing.Color.Transparent
        Me.lblBName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBName.Location = New System.Drawing.Point(247, 147)
        Me.lblBName.Name = "lblBName"
        Me.lblBName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBName.Size = New System.Drawing.Size(95, 21)
        Me.lblBName.TabIndex = 10
        Me.lblBName.Text = "بانک:"
        Me.lblBName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBName
        '
        Me.txtBName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtBName.MaxLength = 250
        Me.txtBName.Location = New System.Drawing.Point(12, 147)
        Me.txtBName.Name = "txtBName"
        Me.txtBName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBName.Size = New System.Drawing.Size(230, 21)
        Me.txtBName.TabIndex = 11
        '
        'lblAccountNo
        '
        Me.lblAccountNo.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAccountNo.Location = New System.Drawing.Point(247, 174)
        Me.lblAccountNo.Name = "lblAccountNo"
        Me.lblAccountNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAccountNo.Size = New System.Drawing.Size(95, 21)
        Me.lblAccountNo.TabIndex = 12
        Me.lblAccountNo.Text = "شماره حساب:"
        Me.lblAccountNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAccountNo
        '
        Me.txtAccountNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAccountNo.MaxLength = 100
        Me.txtAccountNo.Location = New System.Drawing.Point(12, 174)
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.txtAccountNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAccountNo.Size = New System.Drawing.Size(230, 21)
        Me.txtAccountNo.TabIndex = 13
        '
        'lblAccountOwner
        '
        Me.lblAccountOwner.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountOwner.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAccountOwner.Location = New System.Drawing.Point(247, 201)
        Me.lblAccountOwner.Name = "lblAccountOwner"
        Me.lblAccountOwner.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAccountOwner.Size = New System.Drawing.Size(95, 21)
        Me.lblAccountOwner.TabIndex = 14
        Me.lblAccountOwner.Text = "صاحب حساب:"
        Me.lblAccountOwner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAccountOwner
        '
        Me.txtAccountOwner.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAccountOwner.MaxLength = 250
        Me.txtAccountOwner.Location = New System.Drawing.Point(12, 201)
        Me.txtAccountOwner.Name = "txtAccountOwner"
        Me.txtAccountOwner.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAccountOwner.Size = New System.Drawing.Size(230, 21)
        Me.txtAccountOwner.TabIndex = 15
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(247, 228)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(95, 21)
        Me.lblDescription.TabIndex = 16
        Me.lblDescription.Text = "توضیحات:"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDescription.MaxLength = 250
        Me.txtDescription.Location = New System.Drawing.Point(12, 228)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(230, 21)
        Me.txtDescription.TabIndex = 17
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.Location = New System.Drawing.Point(93, 259)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 18
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 259)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtID.Visible = False
        Me.txtID.Location = New System.Drawing.Point(302, 259)
        Me.txtID.Name = "txtID"
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtID.Size = New System.Drawing.Size(40, 21)
        Me.txtID.TabIndex = 20
        '
        'frmRCInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(354, 291)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtAccountOwner)
        Me.Controls.Add(Me.lblAccountOwner)
        Me.Controls.Add(Me.txtAccountNo)
        Me.Controls.Add(Me.lblAccountNo)
        Me.Controls.Add(Me.txtBName)
        Me.Controls.Add(Me.lblBName)
        Me.Controls.Add(Me.cboPName)
        Me.Controls.Add(Me.lblPName)
        Me.Controls.Add(Me.mskRDate)
        Me.Controls.Add(Me.lblRDate)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtSerialNo)
        Me.Controls.Add(Me.lblSerialNo)
        Me.Controls.Add(Me.txtSanadID)
        Me.Controls.Add(Me.lblSanadID)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRCInsert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "دریافت چک"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSanadID As System.Windows.Forms.Label
    Friend WithEvents txtSanadID As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialNo As System.Windows.Forms.Label
    Friend WithEvents txtSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblRDate As System.Windows.Forms.Label
    Friend WithEvents mskRDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents lblBName As System.Windows.Forms.Label
    Friend WithEvents txtBName As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountNo As System.Windows.Forms.Label
    Friend WithEvents txtAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountOwner As System.Windows.Forms.Label
    Friend WithEvents txtAccountOwner As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
End Class
