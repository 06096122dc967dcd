<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttach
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
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAttach = New System.Windows.Forms.Button()
        Me.btnPath = New System.Windows.Forms.Button()
        Me.btnDettach = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboProp6 = New System.Windows.Forms.ComboBox()
        Me.cboProp4 = New System.Windows.Forms.ComboBox()
        Me.cboProp2 = New System.Windows.Forms.ComboBox()
        Me.cboProp5 = New System.Windows.Forms.ComboBox()
        Me.cboProp3 = New System.Windows.Forms.ComboBox()
        Me.cboProp1 = New System.Windows.Forms.ComboBox()
        Me.chkKey6 = New System.Windows.Forms.CheckBox()
        Me.chkKey4 = New System.Windows.Forms.CheckBox()
        Me.chkKey5 = New System.Windows.Forms.CheckBox()
        Me.chkKey3 = New System.Windows.Forms.CheckBox()
        Me.chkKey2 = New System.Windows.Forms.CheckBox()
        Me.chkKey1 = New System.Windows.Forms.CheckBox()
        Me.cboInstances = New System.Windows.Forms.ComboBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.gbxProps = New System.Windows.Forms.GroupBox()
        Me.btnProps = New System.Windows.Forms.Button()
        Me.cboInitialCatalog = New System.Windows.Forms.ComboBox()
        Me.gbxProps.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPath
        '
        Me.txtPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPath.Location = New System.Drawing.Point(40, 12)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        Me.txtPath.Size = New System.Drawing.Size(595, 21)
        Me.txtPath.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(641, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "مسیر فایل اطلاعات:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(661, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "کامپیوتر مرکزی:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(216, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "نام دوره:"
        '
        'btnAttach
        '
        Me.btnAttach.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAttach.Location = New System.Drawing.Point(626, 83)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnAttach.Size = New System.Drawing.Size(112, 23)
        Me.btnAttach.TabIndex = 8
        Me.btnAttach.Text = "اتصال فایل اطلاعاتی"
        Me.btnAttach.UseVisualStyleBackColor = True
        '
        'btnPath
        '
        Me.btnPath.BackColor = System.Drawing.SystemColors.Window
        Me.btnPath.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPath.Location = New System.Drawing.Point(12, 12)
        Me.btnPath.Name = "btnPath"
        Me.btnPath.Size = New System.Drawing.Size(29, 21)
        Me.btnPath.TabIndex = 2
        Me.btnPath.Text = "..."
        Me.btnPath.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPath.UseVisualStyleBackColor = False
        '
        'btnDettach
        '
        Me.btnDettach.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDettach.Location = New System.Drawing.Point(498, 83)
        Me.btnDettach.Name = "btnDettach"
        Me.btnDettach.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnDettach.Size = New System.Drawing.Size(122, 23)
        Me.btnDettach.TabIndex = 9
        Me.btnDettach.Text = "جداکردن فایل اطلاعاتی"
        Me.btnDettach.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 83)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboProp6
        '
        Me.cboProp6.FormattingEnabled = True
        Me.cboProp6.Items.AddRange(New Object() {"اتمام گارانتی", "رنگ", "سایز", "سریال", "شماره گارانتی", "مارک", "مدل", "مشخصه", "نصاب"})
        Me.cboProp6.Location = New System.Drawing.Point(3, 74)
        Me.cboProp6.Name = "cboProp6"
        Me.cboProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp6.Size = New System.Drawing.Size(330, 21)
        Me.cboProp6.Sorted = True
        Me.cboProp6.TabIndex = 11
        '
        'cboProp4
        '
        Me.cboProp4.FormattingEnabled = True
        Me.cboProp4.Items.AddRange(New Object() {"اتمام گارانتی", "رنگ", "سایز", "سریال", "شماره گارانتی", "مارک", "مدل", "مشخصه", "نصاب"})
        Me.cboProp4.Location = New System.Drawing.Point(3, 47)
        Me.cboProp4.Name = "cboProp4"
        Me.cboProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp4.Size = New System.Drawing.Size(330, 21)
        Me.cboProp4.Sorted = True
        Me.cboProp4.TabIndex = 7
        '
        'cboProp2
        '
        Me.cboProp2.FormattingEnabled = True
        Me.cboProp2.Items.AddRange(New Object() {"اتمام گارانتی", "رنگ", "سایز", "سریال", "شماره گارانتی", "مارک", "مدل", "مشخصه", "نصاب"})
        Me.cboProp2.Location = New System.Drawing.Point(3, 20)
        Me.cboProp2.Name = "cboProp2"
        Me.cboProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp2.Size = New System.Drawing.Size(330, 21)
        Me.cboProp2.Sorted = True
        Me.cboProp2.TabIndex = 3
        '
        'cboProp5
        '
        Me.cboProp5.FormattingEnabled = True
        Me.cboProp5.Items.AddRange(New Object() {"اتمام گارانتی", "رنگ", "سایز", "سریال", "شماره گارانتی", "مارک", "مدل", "مشخصه", "نصاب"})
        Me.cboProp5.Location = New System.Drawing.Point(378, 74)
        Me.cboProp5.Name = "cboProp5"
        Me.cboProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp5.Size = New System.Drawing.Size(330, 21)
        Me.cboProp5.Sorted = True
        Me.cboProp5.TabIndex = 9
        '
        'cboProp3
        '
        Me.cboProp3.FormattingEnabled = True
        Me.cboProp3.Items.AddRange(New Object() {"اتمام گارانتی", "رنگ", "سایز", "سریال", "شماره گارانتی", "مارک", "مدل", "مشخصه", "نصاب"})
        Me.cboProp3.Location = New System.Drawing.Point(378, 47)
        Me.cboProp3.Name = "cboProp3"
        Me.cboProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp3.Size = New System.Drawing.Size(330, 21)
        Me.cboProp3.Sorted = True
        Me.cboProp3.TabIndex = 5
        '
        'cboProp1
        '
        Me.cboProp1.FormattingEnabled = True
        Me.cboProp1.Items.AddRange(New Object() {"اتمام گارانتی", "رنگ", "سایز", "سریال", "شماره گارانتی", "مارک", "مدل", "مشخصه", "نصاب"})
        Me.cboProp1.Location = New System.Drawing.Point(378, 20)
        Me.cboProp1.Name = "cboProp1"
        Me.cboProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp1.Size = New System.Drawing.Size(330, 21)
        Me.cboProp1.Sorted = True
        Me.cboProp1.TabIndex = 1
        '
        'chkKey6
        '
        Me.chkKey6.AutoSize = True
        Me.chkKey6.Location = New System.Drawing.Point(339, 76)
        Me.chkKey6.Name = "chkKey6"
        Me.chkKey6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKey6.Size = New System.Drawing.Size(32, 17)
        Me.chkKey6.TabIndex = 10
        Me.chkKey6.Text = "6"
        Me.chkKey6.UseVisualStyleBackColor = True
        '
        'chkKey4
        '
        Me.chkKey4.AutoSize = True
        Me.chkKey4.Location = New System.Drawing.Point(339, 49)
        Me.chkKey4.Name = "chkKey4"
        Me.chkKey4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKey4.Size = New System.Drawing.Size(32, 17)
        Me.chkKey4.TabIndex = 6
        Me.chkKey4.Text = "4"
        Me.chkKey4.UseVisualStyleBackColor = True
        '
        'chkKey5
        '
        Me.chkKey5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkKey5.AutoSize = True
        Me.chkKey5.Location = New System.Drawing.Point(714, 76)
        Me.chkKey5.Name = "chkKey5"
        Me.chkKey5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKey5.Size = New System.Drawing.Size(32, 17)
        Me.chkKey5.TabIndex = 8
        Me.chkKey5.Text = "5"
        Me.chkKey5.UseVisualStyleBackColor = True
        '
        'chkKey3
        '
        Me.chkKey3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkKey3.AutoSize = True
        Me.chkKey3.Location = New System.Drawing.Point(714, 49)
        Me.chkKey3.Name = "chkKey3"
        Me.chkKey3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKey3.Size = New System.Drawing.Size(32, 17)
        Me.chkKey3.TabIndex = 4
        Me.chkKey3.Text = "3"
        Me.chkKey3.UseVisualStyleBackColor = True
        '
        'chkKey2
        '
        Me.chkKey2.AutoSize = True
        Me.chkKey2.Location = New System.Drawing.Point(339, 22)
        Me.chkKey2.Name = "chkKey2"
        Me.chkKey2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKey2.Size = New System.Drawing.Size(32, 17)
        Me.chkKey2.TabIndex = 2
        Me.chkKey2.Text = "2"
        Me.chkKey2.UseVisualStyleBackColor = True
        '
        'chkKey1
        '
        Me.chkKey1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkKey1.AutoSize = True
        Me.chkKey1.Location = New System.Drawing.Point(714, 22)
        Me.chkKey1.Name = "chkKey1"
        Me.chkKey1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKey1.Size = New System.Drawing.Size(32, 17)
        Me.chkKey1.TabIndex = 0
        Me.chkKey1.Text = "1"
        Me.chkKey1.UseVisualStyleBackColor = True
        '
        'cboInstances
        '
        Me.cboInstances.FormattingEnabled = True
        Me.cboInstances.Items.AddRange(New Object() {"اتمام گارانتی", "رنگ", "سایز", "سریال", "شماره گارانتی", "مارک", "مدل", "مشخصه", "نصاب"})
        Me.cboInstances.Location = New System.Drawing.Point(268, 44)
        Me.cboInstances.Name = "cboInstances"
        Me.cboInstances.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInstances.Size = New System.Drawing.Size(367, 21)
        Me.cboInstances.Sorted = True
        Me.cboInstances.TabIndex = 4
        Me.cboInstances.Text = "."
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.SystemColors.Window
        Me.btnRefresh.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Location = New System.Drawing.Point(12, 44)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(29, 21)
        Me.btnRefresh.TabIndex = 7
        Me.btnRefresh.Text = "√"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'gbxProps
        '
        Me.gbxProps.Controls.Add(Me.cboProp6)
        Me.gbxProps.Controls.Add(Me.cboProp2)
        Me.gbxProps.Controls.Add(Me.cboProp4)
        Me.gbxProps.Controls.Add(Me.chkKey1)
        Me.gbxProps.Controls.Add(Me.chkKey2)
        Me.gbxProps.Controls.Add(Me.cboProp5)
        Me.gbxProps.Controls.Add(Me.chkKey3)
        Me.gbxProps.Controls.Add(Me.cboProp3)
        Me.gbxProps.Controls.Add(Me.chkKey5)
        Me.gbxProps.Controls.Add(Me.cboProp1)
        Me.gbxProps.Controls.Add(Me.chkKey4)
        Me.gbxProps.Controls.Add(Me.chkKey6)
        Me.gbxProps.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbxProps.Location = New System.Drawing.Point(0, 118)
        Me.gbxProps.Name = "gbxProps"
        Me.gbxProps.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxProps.Size = New System.Drawing.Size(749, 100)
        Me.gbxProps.TabIndex = 12
        Me.gbxProps.TabStop = False
        Me.gbxProps.Text = "مشخصات کالا"
        '
        'btnProps
        '
        Me.btnProps.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnProps.Location = New System.Drawing.Point(387, 83)
        Me.btnProps.Name = "btnProps"
        Me.btnProps.Size = New System.Drawing.Size(105, 23)
        Me.btnProps.TabIndex = 10
        Me.btnProps.Text = "ثبت مشخصات کالا"
        Me.btnProps.UseVisualStyleBackColor = True
        Me.btnProps.Visible = False
        '
        'cboInitialCatalog
        '
        Me.cboInitialCatalog.FormattingEnabled = True
        Me.cboInitialCatalog.Location = New System.Drawing.Point(41, 44)
        Me.cboInitialCatalog.Name = "cboInitialCatalog"
        Me.cboInitialCatalog.Size = New System.Drawing.Size(169, 21)
        Me.cboInitialCatalog.TabIndex = 6
        '
        'frmAttach
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 218)
        Me.Controls.Add(Me.cboInitialCatalog)
        Me.Controls.Add(Me.btnProps)
        Me.Controls.Add(Me.gbxProps)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnPath)
        Me.Controls.Add(Me.btnDettach)
        Me.Controls.Add(Me.btnAttach)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboInstances)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPath)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmAttach"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1"
        Me.Text = "اتصال فایل اطلاعاتی"
        Me.TopMost = True
        Me.gbxProps.ResumeLayout(False)
        Me.gbxProps.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents btnPath As System.Windows.Forms.Button
    Friend WithEvents btnDettach As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents chkKey6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKey4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKey5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKey3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKey2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKey1 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProp1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboProp6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboProp4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboProp2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboProp5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboProp3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboInstances As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents gbxProps As System.Windows.Forms.GroupBox
    Friend WithEvents btnProps As System.Windows.Forms.Button
    Friend WithEvents cboInitialCatalog As System.Windows.Forms.ComboBox
End Class
