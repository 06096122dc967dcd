<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRental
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
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.lblOwner = New System.Windows.Forms.Label()
        Me.txtOwner = New System.Windows.Forms.TextBox()
        Me.lblLodger = New System.Windows.Forms.Label()
        Me.txtLodger = New System.Windows.Forms.TextBox()
        Me.lblSIMNo = New System.Windows.Forms.Label()
        Me.txtSIMNo = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblIDate
        '
        Me.lblIDate.Location = New System.Drawing.Point(12, 12)
        Me.lblIDate.Size = New System.Drawing.Size(95, 21)
        Me.lblIDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIDate.Text = "تاریخ:"
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'mskIDate
        '
        Me.mskIDate.Location = New System.Drawing.Point(112, 12)
        Me.mskIDate.Size = New System.Drawing.Size(230, 21)
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.TabIndex = 0
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        '
        'lblOwner
        '
        Me.lblOwner.Location = New System.Drawing.Point(12, 39)
        Me.lblOwner.Size = New System.Drawing.Size(95, 21)
        Me.lblOwner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOwner.Text = "مالک:"
        Me.lblOwner.Name = "lblOwner"
        Me.lblOwner.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblOwner.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtOwner
        '
        Me.txtOwner.Location = New System.Drawing.Point(112, 39)
        Me.txtOwner.Size = New System.Drawing.Size(230, 21)
        Me.txtOwner.MaxLength = 100
        Me.txtOwner.TabIndex = 1
        Me.txtOwner.Name = "txtOwner"
        Me.txtOwner.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtOwner.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblLodger
        '
        Me.lblLodger.Location = New System.Drawing.Point(12, 66)
        Me.lblLodger.Size = New System.Drawing.Size(95, 21)
        Me.lblLodger.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLodger.Text = "مستاجر:"
        Me.lblLodger.Name = "lblLodger"
        Me.lblLodger.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblLodger.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtLodger
        '
        Me.txtLodger.Location = New System.Drawing.Point(112, 66)
        Me.txtLodger.Size = New System.Drawing.Size(230, 21)
        Me.txtLodger.MaxLength = 100
        Me.txtLodger.TabIndex = 2
        Me.txtLodger.Name = "txtLodger"
        Me.txtLodger.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLodger.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblSIMNo
        '
        Me.lblSIMNo.Location = New System.Drawing.Point(12, 93)
        Me.lblSIMNo.Size = New System.Drawing.Size(95, 21)
        Me.lblSIMNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSIMNo.Text = "شماره خط:"
        Me.lblSIMNo.Name = "lblSIMNo"
        Me.lblSIMNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSIMNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtSIMNo
        '
        Me.txtSIMNo.Location = New System.Drawing.Point(112, 93)
        Me.txtSIMNo.Size = New System.Drawing.Size(230, 21)
        Me.txtSIMNo.MaxLength = 100
        Me.txtSIMNo.TabIndex = 3
        Me.txtSIMNo.Name = "txtSIMNo"
        Me.txtSIMNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSIMNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(186, 124)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "تایید"
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 124)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Text = "انصراف"
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(12, 124)
        Me.txtID.Size = New System.Drawing.Size(40, 21)
        Me.txtID.Visible = False
        Me.txtID.TabStop = False
        Me.txtID.TabIndex = 6
        Me.txtID.Name = "txtID"
        Me.txtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'frmRental
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 158)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtSIMNo)
        Me.Controls.Add(Me.lblSIMNo)
        Me.Controls.Add(Me.txtLodger)
        Me.Controls.Add(Me.lblLodger)
        Me.Controls.Add(Me.txtOwner)
        Me.Controls.Add(Me.lblOwner)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.lblIDate)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CancelButton = Me.btnClose
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmRental"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "اجاره نامه"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblOwner As System.Windows.Forms.Label
    Friend WithEvents txtOwner As System.Windows.Forms.TextBox
    Friend WithEvents lblLodger As System.Windows.Forms.Label
    Friend WithEvents txtLodger As System.Windows.Forms.TextBox
    Friend WithEvents lblSIMNo As System.Windows.Forms.Label
    Friend WithEvents txtSIMNo As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
End Class
