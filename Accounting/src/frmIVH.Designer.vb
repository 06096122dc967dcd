<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIVH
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnGCPrint = New System.Windows.Forms.Button()
        Me.lblAverage = New System.Windows.Forms.Label()
        Me.txtAverage = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.pnlSBottom = New System.Windows.Forms.Panel()
        Me.cboMtID = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboUser = New System.Windows.Forms.ComboBox()
        Me.cboPtName = New System.Windows.Forms.ComboBox()
        Me.cboPGName = New System.Windows.Forms.ComboBox()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.chkAmount = New System.Windows.Forms.CheckBox()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkBnf = New System.Windows.Forms.CheckBox()
        Me.chkBenefit = New System.Windows.Forms.CheckBox()
        Me.pnlProp5 = New System.Windows.Forms.Panel()
        Me.cboProp5 = New System.Windows.Forms.ComboBox()
        Me.lblProp5 = New System.Windows.Forms.Label()
        Me.pnlProp2 = New System.Windows.Forms.Panel()
        Me.cboProp2 = New System.Windows.Forms.ComboBox()
        Me.lblProp2 = New System.Windows.Forms.Label()
        Me.pnlProp1 = New System.Windows.Forms.Panel()
        Me.cboProp1 = New System.Windows.Forms.ComboBox()
        Me.lblProp1 = New System.Windows.Forms.Label()
        Me.pnlProp3 = New System.Windows.Forms.Panel()
        Me.cboProp3 = New System.Windows.Forms.ComboBox()
        Me.lblProp3 = New System.Windows.Forms.Label()
        Me.pnlProp4 = New System.Windows.Forms.Panel()
        Me.cboProp4 = New System.Windows.Forms.ComboBox()
        Me.lblProp4 = New System.Windows.Forms.Label()
        Me.pnlProp6 = New System.Windows.Forms.Panel()
        Me.cboProp6 = New System.Windows.Forms.ComboBox()
        Me.lblProp6 = New System.Windows.Forms.Label()
        Me.cboGGName = New System.Windows.Forms.ComboBox()
        Me.cboGName = New System.Windows.Forms.ComboBox()
        Me.chkReturned = New System.Windows.Forms.CheckBox()
        Me.lblGName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkMaster = New System.Windows.Forms.CheckBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tedad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Average = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tls.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        Me.pnlSBottom.SuspendLayout()
        Me.pnlProp5.SuspendLayout()
        Me.pnlProp2.SuspendLayout()
        Me.pnlProp1.SuspendLayout()
        Me.pnlProp3.SuspendLayout()
        Me.pnlProp4.SuspendLayout()
        Me.pnlProp6.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(1013, 25)
        Me.tls.TabIndex = 1
        Me.tls.Text = "ToolStrip1"
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "بازخواني"
        '
        'btnFilter
        '
        Me.btnFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFilter.Image = My.Resources.Resources.funnel
        Me.btnFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(23, 22)
        Me.btnFilter.Text = "فيلتر"
        Me.btnFilter.ToolTipText = "فيلتر"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAllRows, Me.mnuSelectedRows})
        Me.btnPrint.Image = My.Resources.Resources.printer
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(29, 22)
        Me.btnPrint.Text = "چاپ"
        '
        'mnuAllRows
        '
        Me.mnuAllRows.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAllRows.Name = "mnuAllRows"
        Me.mnuAllRows.Size = New System.Drawing.Size(168, 22)
        Me.mnuAllRows.Text = "تمام ردیف ها"
        '
        'mnuSelectedRows
        '
        Me.mnuSelectedRows.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSelectedRows.Name = "mnuSelectedRows"
        Me.mnuSelectedRows.Size = New System.Drawing.Size(168, 22)
        Me.mnuSelectedRows.Text = "ردیفهای انتخاب شده"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnSearch
        '
        Me.btnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSearch.Image = My.Resources.Resources.search
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(23, 22)
        Me.btnSearch.Text = "جستجو"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnGCPrint)
        Me.pnlBottom.Controls.Add(Me.lblAverage)
        Me.pnlBottom.Controls.Add(Me.txtAverage)
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.txtTotal)
        Me.pnlBottom.Controls.Add(Me.lblSum)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 497)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1013, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'btnGCPrint
        '
        Me.btnGCPrint.Location = New System.Drawing.Point(593, 4)
        Me.btnGCPrint.Name = "btnGCPrint"
        Me.btnGCPrint.Size = New System.Drawing.Size(100, 23)
        Me.btnGCPrint.TabIndex = 5
        Me.btnGCPrint.Text = "چاپ کارت گارانتی"
        Me.btnGCPrint.UseVisualStyleBackColor = True
        Me.btnGCPrint.Visible = False
        '
        'lblAverage
        '
        Me.lblAverage.AutoSize = True
        Me.lblAverage.BackColor = System.Drawing.Color.Transparent
        Me.lblAverage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAverage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAverage.Location = New System.Drawing.Point(204, 9)
        Me.lblAverage.Name = "lblAverage"
        Me.lblAverage.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAverage.Size = New System.Drawing.Size(45, 13)
        Me.lblAverage.TabIndex = 2
        Me.lblAverage.Text = "ميانگين:"
        '
        'txtAverage
        '
        Me.txtAverage.BackColor = System.Drawing.SystemColors.Info
        Me.txtAverage.ForeColor = System.Drawing.Color.Blue
        Me.txtAverage.Location = New System.Drawing.Point(89, 6)
        Me.txtAverage.Name = "txtAverage"
        Me.txtAverage.ReadOnly = True
        Me.txtAverage.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAverage.Size = New System.Drawing.Size(114, 21)
        Me.txtAverage.TabIndex = 3
        Me.txtAverage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(370, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "مبلغ:"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotal.ForeColor = System.Drawing.Color.Blue
        Me.txtTotal.Location = New System.Drawing.Point(255, 6)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(114, 21)
        Me.txtTotal.TabIndex = 3
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSum
        '
        Me.lblSum.AutoSize = True
        Me.lblSum.BackColor = System.Drawing.Color.Transparent
        Me.lblSum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSum.Location = New System.Drawing.Point(522, 9)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSum.Size = New System.Drawing.Size(34, 13)
        Me.lblSum.TabIndex = 0
        Me.lblSum.Text = "تعداد:"
        '
        'txtSum
        '
        Me.txtSum.BackColor = System.Drawing.SystemColors.Info
        Me.txtSum.ForeColor = System.Drawing.Color.Blue
        Me.txtSum.Location = New System.Drawing.Point(407, 6)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = True
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSum.Size = New System.Drawing.Size(114, 21)
        Me.txtSum.TabIndex = 1
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.pnlSBottom)
        Me.gbxFilter.Controls.Add(Me.lblIDate)
        Me.gbxFilter.Controls.Add(Me.mskTDate)
        Me.gbxFilter.Controls.Add(Me.mskFDate)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.Label1)
        Me.gbxFilter.Controls.Add(Me.chkBnf)
        Me.gbxFilter.Controls.Add(Me.chkBenefit)
        Me.gbxFilter.Controls.Add(Me.pnlProp5)
        Me.gbxFilter.Controls.Add(Me.pnlProp2)
        Me.gbxFilter.Controls.Add(Me.pnlProp1)
        Me.gbxFilter.Controls.Add(Me.pnlProp3)
        Me.gbxFilter.Controls.Add(Me.pnlProp4)
        Me.gbxFilter.Controls.Add(Me.pnlProp6)
        Me.gbxFilter.Controls.Add(Me.cboGGName)
        Me.gbxFilter.Controls.Add(Me.cboGName)
        Me.gbxFilter.Controls.Add(Me.chkReturned)
        Me.gbxFilter.Controls.Add(Me.lblGName)
        Me.gbxFilter.Controls.Add(Me.Label4)
        Me.gbxFilter.Controls.Add(Me.chkMaster)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(265, 86)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(468, 372)
        Me.gbxFilter.TabIndex = 0
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "فيلتر"
        '
        'pnlSBottom
        '
        Me.pnlSBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSBottom.Controls.Add(Me.cboMtID)
        Me.pnlSBottom.Controls.Add(Me.Label8)
        Me.pnlSBottom.Controls.Add(Me.Label7)
        Me.pnlSBottom.Controls.Add(Me.cboUser)
        Me.pnlSBottom.Controls.Add(Me.cboPtName)
        Me.pnlSBottom.Controls.Add(Me.cboPGName)
        Me.pnlSBottom.Controls.Add(Me.cboPName)
        Me.pnlSBottom.Controls.Add(Me.btnOK)
        Me.pnlSBottom.Controls.Add(Me.btnCancel)
        Me.pnlSBottom.Controls.Add(Me.Label5)
        Me.pnlSBottom.Controls.Add(Me.Label6)
        Me.pnlSBottom.Controls.Add(Me.lblPName)
        Me.pnlSBottom.Controls.Add(Me.chkAmount)
        Me.pnlSBottom.Location = New System.Drawing.Point(3, 227)
        Me.pnlSBottom.Name = "pnlSBottom"
        Me.pnlSBottom.Size = New System.Drawing.Size(465, 139)
        Me.pnlSBottom.TabIndex = 18
        '
        'cboMtID
        '
        Me.cboMtID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMtID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMtID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboMtID.FormattingEnabled = True
        Me.cboMtID.Location = New System.Drawing.Point(206, 37)
        Me.cboMtID.Name = "cboMtID"
        Me.cboMtID.Size = New System.Drawing.Size(186, 21)
        Me.cboMtID.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(401, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "نام بازار یاب"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(170, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "کاربر"
        '
        'cboUser
        '
        Me.cboUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboUser.FormattingEnabled = True
        Me.cboUser.Location = New System.Drawing.Point(5, 33)
        Me.cboUser.Name = "cboUser"
        Me.cboUser.Size = New System.Drawing.Size(161, 21)
        Me.cboUser.TabIndex = 7
        '
        'cboPtName
        '
        Me.cboPtName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPtName.FormattingEnabled = True
        Me.cboPtName.Location = New System.Drawing.Point(206, 63)
        Me.cboPtName.Name = "cboPtName"
        Me.cboPtName.Size = New System.Drawing.Size(186, 21)
        Me.cboPtName.TabIndex = 5
        '
        'cboPGName
        '
        Me.cboPGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPGName.FormattingEnabled = True
        Me.cboPGName.Location = New System.Drawing.Point(5, 6)
        Me.cboPGName.Name = "cboPGName"
        Me.cboPGName.Size = New System.Drawing.Size(161, 21)
        Me.cboPGName.TabIndex = 3
        '
        'cboPName
        '
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(206, 10)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.Size = New System.Drawing.Size(186, 21)
        Me.cboPName.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(245, 104)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(69, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(164, 104)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(170, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "گروه"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(398, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "بخش"
        '
        'lblPName
        '
        Me.lblPName.AutoSize = True
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPName.ForeColor = System.Drawing.Color.Black
        Me.lblPName.Location = New System.Drawing.Point(394, 10)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.Size = New System.Drawing.Size(38, 13)
        Me.lblPName.TabIndex = 0
        Me.lblPName.Text = "شخص"
        '
        'chkAmount
        '
        Me.chkAmount.AutoSize = True
        Me.chkAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkAmount.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkAmount.Location = New System.Drawing.Point(80, 67)
        Me.chkAmount.Name = "chkAmount"
        Me.chkAmount.Size = New System.Drawing.Size(86, 17)
        Me.chkAmount.TabIndex = 10
        Me.chkAmount.Text = "محاسبه مبلغ"
        Me.chkAmount.UseVisualStyleBackColor = True
        Me.chkAmount.Visible = False
        '
        'lblIDate
        '
        Me.lblIDate.AutoSize = True
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.ForeColor = System.Drawing.Color.Black
        Me.lblIDate.Location = New System.Drawing.Point(336, 30)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Size = New System.Drawing.Size(28, 13)
        Me.lblIDate.TabIndex = 53
        Me.lblIDate.Text = "تاريخ"
        '
        'mskTDate
        '
        Me.mskTDate.BackColor = System.Drawing.Color.White
        Me.mskTDate.BorderColor = System.Drawing.Color.Teal
        Me.mskTDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskTDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskTDate.Day = 26
        Me.mskTDate.EmptyPersianDate = ""
        Me.mskTDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskTDate.Location = New System.Drawing.Point(95, 39)
        Me.mskTDate.Month = 2
        Me.mskTDate.Name = "mskTDate"
        Me.mskTDate.PersianDate = "1399/02/26"
        Me.mskTDate.SelectedDate = "1399/02/26"
        Me.mskTDate.ShowLongDateString = True
        Me.mskTDate.Size = New System.Drawing.Size(217, 21)
        Me.mskTDate.TabIndex = 1
        Me.mskTDate.Year = 1399
        '
        'mskFDate
        '
        Me.mskFDate.BackColor = System.Drawing.Color.White
        Me.mskFDate.BorderColor = System.Drawing.Color.Teal
        Me.mskFDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskFDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskFDate.Day = 26
        Me.mskFDate.EmptyPersianDate = ""
        Me.mskFDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskFDate.Location = New System.Drawing.Point(95, 15)
        Me.mskFDate.Month = 2
        Me.mskFDate.Name = "mskFDate"
        Me.mskFDate.PersianDate = "1399/02/26"
        Me.mskFDate.SelectedDate = "1399/02/26"
        Me.mskFDate.ShowLongDateString = True
        Me.mskFDate.Size = New System.Drawing.Size(217, 21)
        Me.mskFDate.TabIndex = 0
        Me.mskFDate.Year = 1399
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(316, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "تا"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(316, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "از"
        '
        'chkBnf
        '
        Me.chkBnf.AutoSize = True
        Me.chkBnf.Checked = True
        Me.chkBnf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBnf.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBnf.ForeColor = System.Drawing.Color.Black
        Me.chkBnf.Location = New System.Drawing.Point(4, 36)
        Me.chkBnf.Name = "chkBnf"
        Me.chkBnf.Size = New System.Drawing.Size(58, 17)
        Me.chkBnf.TabIndex = 7
        Me.chkBnf.Text = "chkBnf"
        Me.chkBnf.UseVisualStyleBackColor = True
        Me.chkBnf.Visible = False
        '
        'chkBenefit
        '
        Me.chkBenefit.AutoSize = True
        Me.chkBenefit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBenefit.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkBenefit.Location = New System.Drawing.Point(4, 19)
        Me.chkBenefit.Name = "chkBenefit"
        Me.chkBenefit.Size = New System.Drawing.Size(87, 17)
        Me.chkBenefit.TabIndex = 20
        Me.chkBenefit.Text = "محاسبه سود"
        Me.chkBenefit.UseVisualStyleBackColor = True
        Me.chkBenefit.Visible = False
        '
        'pnlProp5
        '
        Me.pnlProp5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp5.Controls.Add(Me.cboProp5)
        Me.pnlProp5.Controls.Add(Me.lblProp5)
        Me.pnlProp5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp5.Location = New System.Drawing.Point(242, 194)
        Me.pnlProp5.Name = "pnlProp5"
        Me.pnlProp5.Size = New System.Drawing.Size(214, 32)
        Me.pnlProp5.TabIndex = 16
        Me.pnlProp5.Visible = False
        '
        'cboProp5
        '
        Me.cboProp5.FormattingEnabled = True
        Me.cboProp5.Location = New System.Drawing.Point(6, 5)
        Me.cboProp5.Name = "cboProp5"
        Me.cboProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp5.Size = New System.Drawing.Size(123, 21)
        Me.cboProp5.TabIndex = 1
        '
        'lblProp5
        '
        Me.lblProp5.AutoSize = True
        Me.lblProp5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp5.ForeColor = System.Drawing.Color.Black
        Me.lblProp5.Location = New System.Drawing.Point(131, 8)
        Me.lblProp5.Name = "lblProp5"
        Me.lblProp5.Size = New System.Drawing.Size(45, 13)
        Me.lblProp5.TabIndex = 0
        Me.lblProp5.Text = "lblProp5"
        '
        'pnlProp2
        '
        Me.pnlProp2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp2.Controls.Add(Me.cboProp2)
        Me.pnlProp2.Controls.Add(Me.lblProp2)
        Me.pnlProp2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp2.Location = New System.Drawing.Point(22, 119)
        Me.pnlProp2.Name = "pnlProp2"
        Me.pnlProp2.Size = New System.Drawing.Size(214, 32)
        Me.pnlProp2.TabIndex = 13
        Me.pnlProp2.Visible = False
        '
        'cboProp2
        '
        Me.cboProp2.FormattingEnabled = True
        Me.cboProp2.Location = New System.Drawing.Point(5, 5)
        Me.cboProp2.Name = "cboProp2"
        Me.cboProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp2.Size = New System.Drawing.Size(123, 21)
        Me.cboProp2.TabIndex = 1
        '
        'lblProp2
        '
        Me.lblProp2.AutoSize = True
        Me.lblProp2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp2.ForeColor = System.Drawing.Color.Black
        Me.lblProp2.Location = New System.Drawing.Point(130, 8)
        Me.lblProp2.Name = "lblProp2"
        Me.lblProp2.Size = New System.Drawing.Size(45, 13)
        Me.lblProp2.TabIndex = 0
        Me.lblProp2.Text = "lblProp2"
        '
        'pnlProp1
        '
        Me.pnlProp1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp1.Controls.Add(Me.cboProp1)
        Me.pnlProp1.Controls.Add(Me.lblProp1)
        Me.pnlProp1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp1.Location = New System.Drawing.Point(242, 119)
        Me.pnlProp1.Name = "pnlProp1"
        Me.pnlProp1.Size = New System.Drawing.Size(214, 32)
        Me.pnlProp1.TabIndex = 12
        Me.pnlProp1.Visible = False
        '
        'cboProp1
        '
        Me.cboProp1.FormattingEnabled = True
        Me.cboProp1.Location = New System.Drawing.Point(6, 5)
        Me.cboProp1.Name = "cboProp1"
        Me.cboProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp1.Size = New System.Drawing.Size(123, 21)
        Me.cboProp1.TabIndex = 1
        '
        'lblProp1
        '
        Me.lblProp1.AutoSize = True
        Me.lblProp1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp1.ForeColor = System.Drawing.Color.Black
        Me.lblProp1.Location = New System.Drawing.Point(131, 8)
        Me.lblProp1.Name = "lblProp1"
        Me.lblProp1.Size = New System.Drawing.Size(45, 13)
        Me.lblProp1.TabIndex = 0
        Me.lblProp1.Text = "lblProp1"
        '
        'pnlProp3
        '
        Me.pnlProp3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp3.Controls.Add(Me.cboProp3)
        Me.pnlProp3.Controls.Add(Me.lblProp3)
        Me.pnlProp3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp3.Location = New System.Drawing.Point(242, 156)
        Me.pnlProp3.Name = "pnlProp3"
        Me.pnlProp3.Size = New System.Drawing.Size(214, 32)
        Me.pnlProp3.TabIndex = 14
        Me.pnlProp3.Visible = False
        '
        'cboProp3
        '
        Me.cboProp3.FormattingEnabled = True
        Me.cboProp3.Location = New System.Drawing.Point(6, 5)
        Me.cboProp3.Name = "cboProp3"
        Me.cboProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp3.Size = New System.Drawing.Size(123, 21)
        Me.cboProp3.TabIndex = 1
        '
        'lblProp3
        '
        Me.lblProp3.AutoSize = True
        Me.lblProp3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp3.ForeColor = System.Drawing.Color.Black
        Me.lblProp3.Location = New System.Drawing.Point(131, 8)
        Me.lblProp3.Name = "lblProp3"
        Me.lblProp3.Size = New System.Drawing.Size(45, 13)
        Me.lblProp3.TabIndex = 0
        Me.lblProp3.Text = "lblProp3"
        '
        'pnlProp4
        '
        Me.pnlProp4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp4.Controls.Add(Me.cboProp4)
        Me.pnlProp4.Controls.Add(Me.lblProp4)
        Me.pnlProp4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp4.Location = New System.Drawing.Point(22, 157)
        Me.pnlProp4.Name = "pnlProp4"
        Me.pnlProp4.Size = New System.Drawing.Size(214, 32)
        Me.pnlProp4.TabIndex = 15
        Me.pnlProp4.Visible = False
        '
        'cboProp4
        '
        Me.cboProp4.FormattingEnabled = True
        Me.cboProp4.Location = New System.Drawing.Point(5, 5)
        Me.cboProp4.Name = "cboProp4"
        Me.cboProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp4.Size = New System.Drawing.Size(123, 21)
        Me.cboProp4.TabIndex = 1
        '
        'lblProp4
        '
        Me.lblProp4.AutoSize = True
        Me.lblProp4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp4.ForeColor = System.Drawing.Color.Black
        Me.lblProp4.Location = New System.Drawing.Point(130, 8)
        Me.lblProp4.Name = "lblProp4"
        Me.lblProp4.Size = New System.Drawing.Size(45, 13)
        Me.lblProp4.TabIndex = 0
        Me.lblProp4.Text = "lblProp4"
        '
        'pnlProp6
        '
        Me.pnlProp6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp6.Controls.Add(Me.cboProp6)
        Me.pnlProp6.Controls.Add(Me.lblProp6)
        Me.pnlProp6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp6.Location = New System.Drawing.Point(22, 194)
        Me.pnlProp6.Name = "pnlProp6"
        Me.pnlProp6.Size = New System.Drawing.Size(214, 32)
        Me.pnlProp6.TabIndex = 17
        Me.pnlProp6.Visible = False
        '
        'cboProp6
        '
        Me.cboProp6.FormattingEnabled = True
        Me.cboProp6.Location = New System.Drawing.Point(5, 5)
        Me.cboProp6.Name = "cboProp6"
        Me.cboProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp6.Size = New System.Drawing.Size(123, 21)
        Me.cboProp6.TabIndex = 1
        '
        'lblProp6
        '
        Me.lblProp6.AutoSize = True
        Me.lblProp6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp6.ForeColor = System.Drawing.Color.Black
        Me.lblProp6.Location = New System.Drawing.Point(130, 8)
        Me.lblProp6.Name = "lblProp6"
        Me.lblProp6.Size = New System.Drawing.Size(45, 13)
        Me.lblProp6.TabIndex = 0
        Me.lblProp6.Text = "lblProp6"
        '
        'cboGGName
        '
        Me.cboGGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGGName.FormattingEnabled = True
        Me.cboGGName.Location = New System.Drawing.Point(8, 87)
        Me.cboGGName.Name = "cboGGName"
        Me.cboGGName.Size = New System.Drawing.Size(161, 21)
        Me.cboGGName.TabIndex = 11
        '
        'cboGName
        '
        Me.cboGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGName.FormattingEnabled = True
        Me.cboGName.Location = New System.Drawing.Point(209, 87)
        Me.cboGName.Name = "cboGName"
        Me.cboGName.Size = New System.Drawing.Size(186, 21)
        Me.cboGName.TabIndex = 9
        '
        'chkReturned
        '
        Me.chkReturned.AutoSize = True
        Me.chkReturned.Checked = True
        Me.chkReturned.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReturned.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkReturned.ForeColor = System.Drawing.Color.Black
        Me.chkReturned.Location = New System.Drawing.Point(95, 64)
        Me.chkReturned.Name = "chkReturned"
        Me.chkReturned.Size = New System.Drawing.Size(102, 17)
        Me.chkReturned.TabIndex = 6
        Me.chkReturned.Text = "برگشت از فروش"
        Me.chkReturned.UseVisualStyleBackColor = True
        '
        'lblGName
        '
        Me.lblGName.AutoSize = True
        Me.lblGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblGName.ForeColor = System.Drawing.Color.Black
        Me.lblGName.Location = New System.Drawing.Point(401, 95)
        Me.lblGName.Name = "lblGName"
        Me.lblGName.Size = New System.Drawing.Size(22, 13)
        Me.lblGName.TabIndex = 0
        Me.lblGName.Text = "کالا"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(177, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "گروه"
        '
        'chkMaster
        '
        Me.chkMaster.AutoSize = True
        Me.chkMaster.Checked = True
        Me.chkMaster.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMaster.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkMaster.ForeColor = System.Drawing.Color.Black
        Me.chkMaster.Location = New System.Drawing.Point(265, 64)
        Me.chkMaster.Name = "chkMaster"
        Me.chkMaster.Size = New System.Drawing.Size(47, 17)
        Me.chkMaster.TabIndex = 5
        Me.chkMaster.Text = "خريد"
        Me.chkMaster.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Code, Me.GName, Me.Tedad, Me.Amount, Me.Average})
        Me.dgv.Location = New System.Drawing.Point(12, 21)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(1013, 470)
        Me.dgv.TabIndex = 2
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Code
        '
        Me.Code.HeaderText = "كد"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = True
        '
        'GName
        '
        Me.GName.HeaderText = "نام"
        Me.GName.Name = "GName"
        Me.GName.ReadOnly = True
        '
        'Tedad
        '
        DataGridViewCellStyle7.Format = "###,0.##"
        Me.Tedad.DefaultCellStyle = DataGridViewCellStyle7
        Me.Tedad.HeaderText = "تعداد"
        Me.Tedad.Name = "Tedad"
        Me.Tedad.ReadOnly = True
        '
        'Amount
        '
        DataGridViewCellStyle8.Format = "###,0.##"
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle8
        Me.Amount.HeaderText = "مبلغ كل"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        '
        'Average
        '
        DataGridViewCellStyle9.Format = "###,0.##"
        Me.Average.DefaultCellStyle = DataGridViewCellStyle9
        Me.Average.HeaderText = "ميانگين مبلغ"
        Me.Average.Name = "Average"
        Me.Average.ReadOnly = True
        '
        'frmIVH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 531)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MaximizeBox = False
        Me.Name = "frmIVH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "خريدها"
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        Me.pnlSBottom.ResumeLayout(False)
        Me.pnlSBottom.PerformLayout()
        Me.pnlProp5.ResumeLayout(False)
        Me.pnlProp5.PerformLayout()
        Me.pnlProp2.ResumeLayout(False)
        Me.pnlProp2.PerformLayout()
        Me.pnlProp1.ResumeLayout(False)
        Me.pnlProp1.PerformLayout()
        Me.pnlProp3.ResumeLayout(False)
        Me.pnlProp3.PerformLayout()
        Me.pnlProp4.ResumeLayout(False)
        Me.pnlProp4.PerformLayout()
        Me.pnlProp6.ResumeLayout(False)
        Me.pnlProp6.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tls As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblSum As System.Windows.Forms.Label
    Friend WithEvents txtSum As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents gbxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents cboPtName As System.Windows.Forms.ComboBox
    Friend WithEvents cboGName As System.Windows.Forms.ComboBox
    Friend WithEvents chkReturned As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkMaster As System.Windows.Forms.CheckBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnGCPrint As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAllRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectedRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlSBottom As System.Windows.Forms.Panel
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents cboGGName As System.Windows.Forms.ComboBox
    Friend WithEvents cboPGName As System.Windows.Forms.ComboBox
    Friend WithEvents chkAmount As System.Windows.Forms.CheckBox
    Friend WithEvents pnlProp5 As System.Windows.Forms.Panel
    Friend WithEvents cboProp5 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp2 As System.Windows.Forms.Panel
    Friend WithEvents cboProp2 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp1 As System.Windows.Forms.Panel
    Friend WithEvents cboProp1 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp3 As System.Windows.Forms.Panel
    Friend WithEvents cboProp3 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp4 As System.Windows.Forms.Panel
    Friend WithEvents cboProp4 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp6 As System.Windows.Forms.Panel
    Friend WithEvents cboProp6 As System.Windows.Forms.ComboBox
    Friend WithEvents chkBenefit As System.Windows.Forms.CheckBox
    Friend WithEvents lblAverage As System.Windows.Forms.Label
    Friend WithEvents txtAverage As System.Windows.Forms.TextBox
    Friend WithEvents chkBnf As System.Windows.Forms.CheckBox
    Friend WithEvents lblGName As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblProp1 As System.Windows.Forms.Label
    Friend WithEvents lblProp2 As System.Windows.Forms.Label
    Friend WithEvents lblProp3 As System.Windows.Forms.Label
    Friend WithEvents lblProp4 As System.Windows.Forms.Label
    Friend WithEvents lblProp5 As System.Windows.Forms.Label
    Friend WithEvents lblProp6 As System.Windows.Forms.Label
    Friend WithEvents RadifNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tedad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Average As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboUser As System.Windows.Forms.ComboBox
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents mskTDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboMtID As System.Windows.Forms.ComboBox
End Class
