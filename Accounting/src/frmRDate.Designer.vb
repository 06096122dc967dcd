<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRDate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRDate))
        Me.nudRDate = New System.Windows.Forms.NumericUpDown()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkRDate = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtp = New FreeControls.PersianDateTimePicker()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.mskRDate = New ZalleNix.Utility.Controls.DatePicker()
        CType(Me.nudRDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudRDate
        '
        Me.nudRDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudRDate.Location = New System.Drawing.Point(286, 11)
        Me.nudRDate.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudRDate.Name = "nudRDate"
        Me.nudRDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.nudRDate.Size = New System.Drawing.Size(60, 21)
        Me.nudRDate.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(75, 45)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.Size = New System.Drawing.Size(62, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(179, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "روز بعد از تاريخ فاكتور"
        '
        'chkRDate
        '
        Me.chkRDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRDate.AutoSize = True
        Me.chkRDate.Checked = True
        Me.chkRDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRDate.Location = New System.Drawing.Point(351, 13)
        Me.chkRDate.Name = "chkRDate"
        Me.chkRDate.Size = New System.Drawing.Size(96, 17)
        Me.chkRDate.TabIndex = 0
        Me.chkRDate.Text = "سررسيد فاكتور"
        Me.chkRDate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(378, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "تاريخ سررسيد"
        '
        'dtp
        '
        Me.dtp.BackColor = System.Drawing.Color.White
        Me.dtp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.dtp.Location = New System.Drawing.Point(2, -7)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(71, 18)
        Me.dtp.TabIndex = 6
        Me.dtp.Text = "PersianDateTimePicker1"
        Me.dtp.Value = CType(resources.GetObject("dtp.Value"), FreeControls.PersianDate)
        Me.dtp.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(9, 45)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(62, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'mskRDate
        '
        Me.mskRDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskRDate.BackColor = System.Drawing.Color.White
        Me.mskRDate.BorderColor = System.Drawing.Color.Black
        Me.mskRDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.AppModeDefault
        Me.mskRDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskRDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskRDate.Day = 26
        Me.mskRDate.EmptyPersianDate = ""
        Me.mskRDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskRDate.Location = New System.Drawing.Point(155, 46)
        Me.mskRDate.Month = 2
        Me.mskRDate.Name = "mskRDate"
        Me.mskRDate.SelectedDate = "1399/02/26"
        Me.mskRDate.ShowLongDateString = True
        Me.mskRDate.Size = New System.Drawing.Size(217, 21)
        Me.mskRDate.TabIndex = 2
        Me.mskRDate.Year = 1399
        '
        'frmRDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(459, 79)
        Me.ControlBox = False
        Me.Controls.Add(Me.mskRDate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.chkRDate)
        Me.Controls.Add(Me.nudRDate)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmRDate"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "سررسيد فاكتور"
        CType(Me.nudRDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudRDate As NumericUpDown
    Friend WithEvents btnOK As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents chkRDate As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dtp As FreeControls.PersianDateTimePicker
    Friend WithEvents btnClose As Button
    Friend WithEvents mskRDate As ZalleNix.Utility.Controls.DatePicker
End Class
