<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHInsert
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
        Me.lblAmaliat = New System.Windows.Forms.Label()
        Me.cboAmaliat = New System.Windows.Forms.ComboBox()
        Me.lblHName = New System.Windows.Forms.Label()
        Me.cboHName = New System.Windows.Forms.ComboBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.lblPtName = New System.Windows.Forms.Label()
        Me.cboPtName = New System.Windows.Forms.ComboBox()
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
        Me.lblSanadID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSanadID.TabIndex = 0
        Me.lblSanadID.Text = "شماره سند:"
        '
        'txtSanadID
        '
        Me.txtSanadID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSanadID.ReadOnly = True
        Me.txtSanadID.TabStop = False
        Me.txtSanadID.Location = New System.Drawing.Point(142, 12)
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
        Me.mskIDate.Location = New System.Drawing.Point(12, 39)
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.Size = New System.Drawing.Size(230, 21)
        Me.mskIDate.TabIndex = 3
        '
        'lblAmaliat
        '
        Me.lblAmaliat.BackColor = System.Drawing.Color.Transparent
        Me.lblAmaliat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAmaliat.Location = New System.Drawing.Point(247, 66)
        Me.lblAmaliat.Name = "lblAmaliat"
        Me.lblAmaliat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmaliat.Size = New System.Drawing.Size(95, 21)
        Me.lblAmaliat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAmaliat.TabIndex = 4
        Me.lblAmaliat.Text = "عملیات:"
        '
        'cboAmaliat
        '
        Me.cboAmaliat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboAmaliat.FormattingEnabled = True
        Me.cboAmaliat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmaliat.Items.AddRange(New Object() {"هزینه", "درآمد"})
        Me.cboAmaliat.Location = New System.Drawing.Point(12, 66)
        Me.cboAmaliat.Name = "cboAmaliat"
        Me.cboAmaliat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboAmaliat.Size = New System.Drawing.Size(230, 21)
        Me.cboAmaliat.TabIndex = 5
        '
        'lblHName
        '
        Me.lblHName.BackColor = System.Drawing.Color.Transparent
        Me.lblHName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblHName.Location = New System.Drawing.Point(247, 93)
        Me.lblHName.Name = "lblHName"
        Me.lblHName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblHName.Size = New System.Drawing.Size(95, 21)
        Me.lblHName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHName.TabIndex = 6
        Me.lblHName.Text = "نوع هزینه/درآمد:"
        '
        'cboHName
        '
        Me.cboHName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboHName.FormattingEnabled = True
        Me.cboHName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHName.Location = New System.Drawing.Point(12, 93)
        Me.cboHName.Name = "cboHName"
        Me.cboHName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboHName.Size = New System.Drawing.Size(230, 21)
        Me.cboHName.TabIndex = 7
        '
        'lblAmount
        '
        Me.lblAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(247, 120)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAmount.Size = New System.Drawing.Size(95, 21)
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAmount.TabIndex = 8
        Me.lblAmount.Text = "مبلغ:"
        '
        'txtAmount
        '
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmount.Location = New System.Drawing.Point(12, 120)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(230, 21)
        Me.txtAmount.TabIndex = 9
        '
        'lblPName
        '
        Me.lblPName.BackColor = System.Drawing.Color.Transparent
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPName.Location = New System.Drawing.Point(247, 147)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(95, 21)
        Me.lblPName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPName.TabIndex = 10
        Me.lblPName.Text = "شخص:"
        '
        'cboPName
        '
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(12, 147)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPName.Size = New System.Drawing.Size(230, 21)
        Me.cboPName.TabIndex = 11
        '
        'lblPtName
        '
        Me.lblPtName.BackColor = System.Drawing.Color.Transparent
        Me.lblPtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPtName.Location = New System.Drawing.Point(247, 174)
        Me.lblPtName.Name = "lblPtName"
        Me.lblPtName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPtName.Size = New System.Drawing.Size(95, 21)
        Me.lblPtName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPtName.TabIndex = 12
        Me.lblPtName.Text = "بخش:"
        '
        'cboPtName
        '
        Me.cboPtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPtName.FormattingEnabled = True
        Me.cboPtName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPtName.Location = New System.Drawing.Point(12, 174)
        Me.cboPtName.Name = "cboPtName"
        Me.cboPtName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPtName.Size = New System.Drawing.Size(230, 21)
        Me.cboPtName.TabIndex = 13
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(247, 201)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(95, 21)
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDescription.TabIndex = 14
        Me.lblDescription.Text = "توضیحات:"
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDescription.MaxLength = 250
        Me.txtDescription.Location = New System.Drawing.Point(12, 201)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(230, 21)
        Me.txtDescription.TabIndex = 15
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.Location = New System.Drawing.Point(93, 232)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 16
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 232)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtID.Visible = False
        Me.txtID.Location = New System.Drawing.Point(302, 232)
        Me.txtID.Name = "txtID"
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtID.Size = New System.Drawing.Size(40, 21)
        Me.txtID.TabIndex = 18
        '
        'frmHInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(354, 264)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.cboPtName)
        Me.Controls.Add(Me.lblPtName)
        Me.Controls.Add(Me.cboPName)
        Me.Controls.Add(Me.lblPName)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.cboHName)
        Me.Controls.Add(Me.lblHName)
        Me.Controls.Add(Me.cboAmaliat)
        Me.Controls.Add(Me.lblAmaliat)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.lblIDate)
        Me.Controls.Add(Me.txtSanadID)
        Me.Controls.Add(Me.lblSanadID)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHInsert"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ثبت هزینه/درآمد"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSanadID As System.Windows.Forms.Label
    Friend WithEvents txtSanadID As System.Windows.Forms.TextBox
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblAmaliat As System.Windows.Forms.Label
    Friend WithEvents cboAmaliat As System.Windows.Forms.ComboBox
    Friend WithEvents lblHName As System.Windows.Forms.Label
    Friend WithEvents cboHName As System.Windows.Forms.ComboBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents lblPtName As System.Windows.Forms.Label
    Friend WithEvents cboPtName As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
End Class
