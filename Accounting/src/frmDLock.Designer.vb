<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDLock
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtFSanadID = New System.Windows.Forms.TextBox()
        Me.btnLock = New System.Windows.Forms.Button()
        Me.rdbIDate = New System.Windows.Forms.RadioButton()
        Me.rdbSanadID = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTSanadID = New System.Windows.Forms.TextBox()
        Me.btnUnLock = New System.Windows.Forms.Button()
        Me.mskTIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.mskFIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(9, 172)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtFSanadID
        '
        Me.txtFSanadID.Enabled = False
        Me.txtFSanadID.Location = New System.Drawing.Point(140, 115)
        Me.txtFSanadID.Name = "txtFSanadID"
        Me.txtFSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFSanadID.Size = New System.Drawing.Size(72, 21)
        Me.txtFSanadID.TabIndex = 7
        '
        'btnLock
        '
        Me.btnLock.Location = New System.Drawing.Point(195, 172)
        Me.btnLock.Name = "btnLock"
        Me.btnLock.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnLock.Size = New System.Drawing.Size(87, 23)
        Me.btnLock.TabIndex = 10
        Me.btnLock.Tag = "1"
        Me.btnLock.Text = "اسناد قفل شود"
        Me.btnLock.UseVisualStyleBackColor = True
        '
        'rdbIDate
        '
        Me.rdbIDate.AutoSize = True
        Me.rdbIDate.Location = New System.Drawing.Point(111, 12)
        Me.rdbIDate.Name = "rdbIDate"
        Me.rdbIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbIDate.Size = New System.Drawing.Size(169, 17)
        Me.rdbIDate.TabIndex = 0
        Me.rdbIDate.Text = "انتخاب اسناد از طریق تاریخ سند"
        Me.rdbIDate.UseVisualStyleBackColor = True
        '
        'rdbSanadID
        '
        Me.rdbSanadID.AutoSize = True
        Me.rdbSanadID.Location = New System.Drawing.Point(102, 85)
        Me.rdbSanadID.Name = "rdbSanadID"
        Me.rdbSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbSanadID.Size = New System.Drawing.Size(178, 17)
        Me.rdbSanadID.TabIndex = 5
        Me.rdbSanadID.Text = "انتخاب اسناد از طریق شماره سند"
        Me.rdbSanadID.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(213, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "از شماره:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(85, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "تا شماره:"
        '
        'txtTSanadID
        '
        Me.txtTSanadID.Enabled = False
        Me.txtTSanadID.Location = New System.Drawing.Point(12, 115)
        Me.txtTSanadID.Name = "txtTSanadID"
        Me.txtTSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTSanadID.Size = New System.Drawing.Size(72, 21)
        Me.txtTSanadID.TabIndex = 9
        '
        'btnUnLock
        '
        Me.btnUnLock.Location = New System.Drawing.Point(102, 172)
        Me.btnUnLock.Name = "btnUnLock"
        Me.btnUnLock.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnUnLock.Size = New System.Drawing.Size(87, 23)
        Me.btnUnLock.TabIndex = 11
        Me.btnUnLock.Tag = "0"
        Me.btnUnLock.Text = "اسناد باز شود"
        Me.btnUnLock.UseVisualStyleBackColor = True
        '
        'mskTIDate
        '
        Me.mskTIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskTIDate.BackColor = System.Drawing.Color.White
        Me.mskTIDate.BorderColor = System.Drawing.Color.Black
        Me.mskTIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Control
        Me.mskTIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskTIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskTIDate.Day = 26
        Me.mskTIDate.EmptyPersianDate = ""
        Me.mskTIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskTIDate.Location = New System.Drawing.Point(12, 59)
        Me.mskTIDate.Month = 2
        Me.mskTIDate.Name = "mskTIDate"
        Me.mskTIDate.SelectedDate = "1399/02/26"
        Me.mskTIDate.ShowLongDateString = True
        Me.mskTIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskTIDate.TabIndex = 4
        Me.mskTIDate.Year = 1399
        '
        'mskFIDate
        '
        Me.mskFIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskFIDate.BackColor = System.Drawing.Color.White
        Me.mskFIDate.BorderColor = System.Drawing.Color.Black
        Me.mskFIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Control
        Me.mskFIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskFIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskFIDate.Day = 26
        Me.mskFIDate.EmptyPersianDate = ""
        Me.mskFIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskFIDate.Location = New System.Drawing.Point(12, 35)
        Me.mskFIDate.Month = 2
        Me.mskFIDate.Name = "mskFIDate"
        Me.mskFIDate.SelectedDate = "1399/02/26"
        Me.mskFIDate.ShowLongDateString = True
        Me.mskFIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskFIDate.TabIndex = 2
        Me.mskFIDate.Year = 1399
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(233, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "تا"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(233, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "از"
        '
        'lblIDate
        '
        Me.lblIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIDate.AutoSize = True
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.ForeColor = System.Drawing.Color.Black
        Me.lblIDate.Location = New System.Drawing.Point(250, 51)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Size = New System.Drawing.Size(28, 13)
        Me.lblIDate.TabIndex = 32
        Me.lblIDate.Text = "تاريخ"
        '
        'frmDLock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(292, 208)
        Me.Controls.Add(Me.lblIDate)
        Me.Controls.Add(Me.mskTIDate)
        Me.Controls.Add(Me.mskFIDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.rdbSanadID)
        Me.Controls.Add(Me.rdbIDate)
        Me.Controls.Add(Me.txtTSanadID)
        Me.Controls.Add(Me.txtFSanadID)
        Me.Controls.Add(Me.btnUnLock)
        Me.Controls.Add(Me.btnLock)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmDLock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "قفل کردن اسناد"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCancel As Button
    Friend WithEvents txtFSanadID As TextBox
    Friend WithEvents btnLock As Button
    Friend WithEvents rdbIDate As RadioButton
    Friend WithEvents rdbSanadID As RadioButton
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtTSanadID As TextBox
    Friend WithEvents btnUnLock As Button
    Friend WithEvents mskTIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents mskFIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblIDate As Label
End Class
