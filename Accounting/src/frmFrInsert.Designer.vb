<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFrInsert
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
        Me.lblFrName = New System.Windows.Forms.Label()
        Me.cboFrName = New System.Windows.Forms.ComboBox()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblSanadID
        '
        Me.lblSanadID.Location = New System.Drawing.Point(12, 12)
        Me.lblSanadID.Size = New System.Drawing.Size(95, 21)
        Me.lblSanadID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSanadID.Text = "شماره سند:"
        Me.lblSanadID.Name = "lblSanadID"
        Me.lblSanadID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtSanadID
        '
        Me.txtSanadID.Location = New System.Drawing.Point(112, 12)
        Me.txtSanadID.Size = New System.Drawing.Size(100, 21)
        Me.txtSanadID.ReadOnly = True
        Me.txtSanadID.TabStop = False
        Me.txtSanadID.TabIndex = 0
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblIDate
        '
        Me.lblIDate.Location = New System.Drawing.Point(12, 39)
        Me.lblIDate.Size = New System.Drawing.Size(95, 21)
        Me.lblIDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIDate.Text = "تاریخ:"
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'mskIDate
        '
        Me.mskIDate.Location = New System.Drawing.Point(112, 39)
        Me.mskIDate.Size = New System.Drawing.Size(230, 21)
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.TabIndex = 1
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        '
        'lblFrName
        '
        Me.lblFrName.Location = New System.Drawing.Point(12, 66)
        Me.lblFrName.Size = New System.Drawing.Size(95, 21)
        Me.lblFrName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFrName.Text = "نوع اموال:"
        Me.lblFrName.Name = "lblFrName"
        Me.lblFrName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblFrName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'cboFrName
        '
        Me.cboFrName.Location = New System.Drawing.Point(112, 66)
        Me.cboFrName.Size = New System.Drawing.Size(230, 21)
        Me.cboFrName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFrName.FormattingEnabled = True
        Me.cboFrName.TabIndex = 2
        Me.cboFrName.Name = "cboFrName"
        Me.cboFrName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboFrName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblCode
        '
        Me.lblCode.Location = New System.Drawing.Point(12, 93)
        Me.lblCode.Size = New System.Drawing.Size(95, 21)
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCode.Text = "کد اموال:"
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(112, 93)
        Me.txtCode.Size = New System.Drawing.Size(230, 21)
        Me.txtCode.TabIndex = 3
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblQuantity
        '
        Me.lblQuantity.Location = New System.Drawing.Point(12, 120)
        Me.lblQuantity.Size = New System.Drawing.Size(95, 21)
        Me.lblQuantity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblQuantity.Text = "تعداد:"
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblQuantity.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(112, 120)
        Me.txtQuantity.Size = New System.Drawing.Size(230, 21)
        Me.txtQuantity.TabIndex = 4
        Me.txtQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtQuantity.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblAmount
        '
        Me.lblAmount.Location = New System.Drawing.Point(12, 147)
        Me.lblAmount.Size = New System.Drawing.Size(95, 21)
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAmount.Text = "مبلغ:"
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(112, 147)
        Me.txtAmount.Size = New System.Drawing.Size(230, 21)
        Me.txtAmount.TabIndex = 5
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblPName
        '
        Me.lblPName.Location = New System.Drawing.Point(12, 174)
        Me.lblPName.Size = New System.Drawing.Size(95, 21)
        Me.lblPName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPName.Text = "شخص:"
        Me.lblPName.Name = "lblPName"
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'cboPName
        '
        Me.cboPName.Location = New System.Drawing.Point(112, 174)
        Me.cboPName.Size = New System.Drawing.Size(230, 21)
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.TabIndex = 6
        Me.cboPName.Name = "cboPName"
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(12, 201)
        Me.lblDescription.Size = New System.Drawing.Size(95, 21)
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDescription.Text = "توضیحات:"
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(112, 201)
        Me.txtDescription.Size = New System.Drawing.Size(230, 21)
        Me.txtDescription.TabIndex = 7
        Me.txtDescription.MaxLength = 250
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(186, 232)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "تایید"
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 232)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Text = "انصراف"
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(12, 232)
        Me.txtID.Size = New System.Drawing.Size(40, 21)
        Me.txtID.Visible = False
        Me.txtID.TabStop = False
        Me.txtID.TabIndex = 10
        Me.txtID.Name = "txtID"
        Me.txtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'frmFrInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 264)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.cboPName)
        Me.Controls.Add(Me.lblPName)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.lblQuantity)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.cboFrName)
        Me.Controls.Add(Me.lblFrName)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.lblIDate)
        Me.Controls.Add(Me.txtSanadID)
        Me.Controls.Add(Me.lblSanadID)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CancelButton = Me.btnClose
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmFrInsert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "اموال جدید"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSanadID As System.Windows.Forms.Label
    Friend WithEvents txtSanadID As System.Windows.Forms.TextBox
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblFrName As System.Windows.Forms.Label
    Friend WithEvents cboFrName As System.Windows.Forms.ComboBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
End Class
