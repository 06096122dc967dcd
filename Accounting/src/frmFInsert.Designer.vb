<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFInsert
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
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.lblBName = New System.Windows.Forms.Label()
        Me.cboBName = New System.Windows.Forms.ComboBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblSerialNo = New System.Windows.Forms.Label()
        Me.txtSerialNo = New System.Windows.Forms.TextBox()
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
        'lblIDate
        '
        Me.lblIDate.BackColor = System.Drawing.Color.Transparent
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.Location = New System.Drawing.Point(247, 39)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblIDate.Size = New System.Drawing.Size(95, 21)
        Me.lblIDate.TabIndex = 2
        Me.lblIDate.Text = "تاریخ:"
        Me.lblIDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mskIDate
        '
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Location = New System.Drawing.Point(12, 39)
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.mskIDate.Size = New System.Drawing.Size(230, 21)
        Me.mskIDate.TabIndex = 3
        '
        'lblBName
        '
        Me.lblBName.BackColor = System.Drawing.Color.Transparent
        Me.lblBName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBName.Location = New System.Drawing.Point(247, 66)
        Me.lblBName.Name = "lblBName"
        Me.lblBName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBName.Size = New System.Drawing.Size(95, 21)
        Me.lblBName.TabIndex = 4
        Me.lblBName.Text = "واریز به بانک:"
        Me.lblBName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboBName
        '
        Me.cboBName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboBName.FormattingEnabled = True
        Me.cboBName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBName.Location = New System.Drawing.Point(12, 66)
        Me.cboBName.Name = "cboBName"
        Me.cboBName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboBName.Size = New System.Drawing.Size(230, 21)
        Me.cboBName.TabIndex = 5
        '
        'lblAmount
        '
        Me.lblAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(247, 93)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmount.Size = New System.Drawing.Size(95, 21)
        Me.lblAmount.TabIndex = 6
        Me.lblAmount.Text = "مبلغ:"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAmount
        '
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.Location = New System.Drawing.Point(12, 93)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(230, 21)
        Me.txtAmount.TabIndex = 7
        '
        'lblSerialNo
        '
        Me.lblSerialNo.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSerialNo.Location = New System.Drawing.Point(247, 120)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSerialNo.Size = New System.Drawing.Size(95, 21)
        Me.lblSerialNo.TabIndex = 8
        Me.lblSerialNo.Text = "شماره فیش:"
        Me.lblSerialNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSerialNo.MaxLength = 100
        Me.txtSerialNo.Location = New System.Drawing.Point(12, 120)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSerialNo.Size = New System.Drawing.Size(230, 21)
        Me.txtSerialNo.TabIndex = 9
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(247, 147)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(95, 21)
        Me.lblDescription.TabIndex = 10
        Me.lblDescription.Text = "توضیحات:"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDescription.MaxLength = 250
        Me.txtDescription.Location = New System.Drawing.Point(12, 147)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(230, 21)
        Me.txtDescription.TabIndex = 11
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.Location = New System.Drawing.Point(93, 178)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 178)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtID.Visible = False
        Me.txtID.Location = New System.Drawing.Point(302, 178)
        Me.txtID.Name = "txtID"
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtID.Size = New System.Drawing.Size(40, 21)
        Me.txtID.TabIndex = 14
        '
        'frmFInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(354, 210)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtSerialNo)
        Me.Controls.Add(Me.lblSerialNo)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.cboBName)
        Me.Controls.Add(Me.lblBName)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.lblIDate)
        Me.Controls.Add(Me.txtSanadID)
        Me.Controls.Add(Me.lblSanadID)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFInsert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "واریز به حساب"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSanadID As System.Windows.Forms.Label
    Friend WithEvents txtSanadID As System.Windows.Forms.TextBox
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblBName As System.Windows.Forms.Label
    Friend WithEvents cboBName As System.Windows.Forms.ComboBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialNo As System.Windows.Forms.Label
    Friend WithEvents txtSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
End Class
