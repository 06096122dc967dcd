Imports ZalleNix.Utility.Controls

Partial Class frmIVHistory
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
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
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPerecent = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBenefit = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkBnf = New System.Windows.Forms.CheckBox()
        Me.lb = New System.Windows.Forms.CheckedListBox()
        Me.lblGName = New System.Windows.Forms.Label()
        Me.pnlProp5 = New System.Windows.Forms.Panel()
        Me.lblProp5 = New System.Windows.Forms.Label()
        Me.cboProp5 = New System.Windows.Forms.ComboBox()
        Me.pnlProp2 = New System.Windows.Forms.Panel()
        Me.lblProp2 = New System.Windows.Forms.Label()
        Me.cboProp2 = New System.Windows.Forms.ComboBox()
        Me.pnlProp1 = New System.Windows.Forms.Panel()
        Me.lblProp1 = New System.Windows.Forms.Label()
        Me.cboProp1 = New System.Windows.Forms.ComboBox()
        Me.cboGGName = New System.Windows.Forms.ComboBox()
        Me.cboGName = New System.Windows.Forms.ComboBox()
        Me.pnlProp3 = New System.Windows.Forms.Panel()
        Me.lblProp3 = New System.Windows.Forms.Label()
        Me.cboProp3 = New System.Windows.Forms.ComboBox()
        Me.pnlProp4 = New System.Windows.Forms.Panel()
        Me.lblProp4 = New System.Windows.Forms.Label()
        Me.cboProp4 = New System.Windows.Forms.ComboBox()
        Me.pnlProp6 = New System.Windows.Forms.Panel()
        Me.lblProp6 = New System.Windows.Forms.Label()
        Me.cboProp6 = New System.Windows.Forms.ComboBox()
        Me.pnlSBottom = New System.Windows.Forms.Panel()
        Me.cboMtID = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboUser = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkBenefit = New System.Windows.Forms.CheckBox()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.cboPGName = New System.Windows.Forms.ComboBox()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.cboPtName = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkReturned = New System.Windows.Forms.CheckBox()
        Me.chkMaster = New System.Windows.Forms.CheckBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpecialCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BaseQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Oft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tedad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWTedad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FiNP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Discount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Factor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PtID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PtName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Benefit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Perecent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tls.SuspendLayout
        Me.pnlBottom.SuspendLayout
        Me.gbxFilter.SuspendLayout
        Me.pnlProp5.SuspendLayout
        Me.pnlProp2.SuspendLayout
        Me.pnlProp1.SuspendLayout
        Me.pnlProp3.SuspendLayout
        Me.pnlProp4.SuspendLayout
        Me.pnlProp6.SuspendLayout
        Me.pnlSBottom.SuspendLayout
        CType(Me.dgv,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'tls
        '
        Me.tls.AllowMerge = false
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(1048, 25)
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
        Me.mnuAllRows.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAllRows.Name = "mnuAllRows"
        Me.mnuAllRows.Size = New System.Drawing.Size(179, 22)
        Me.mnuAllRows.Text = "تمام ردیف ها"
        '
        'mnuSelectedRows
        '
        Me.mnuSelectedRows.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSelectedRows.Name = "mnuSelectedRows"
        Me.mnuSelectedRows.Size = New System.Drawing.Size(179, 22)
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
        Me.pnlBottom.Controls.Add(Me.Label10)
        Me.pnlBottom.Controls.Add(Me.txtPerecent)
        Me.pnlBottom.Controls.Add(Me.Label4)
        Me.pnlBottom.Controls.Add(Me.txtBenefit)
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.txtTotal)
        Me.pnlBottom.Controls.Add(Me.lblSum)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 502)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1048, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'btnGCPrint
        '
        Me.btnGCPrint.Location = New System.Drawing.Point(809, 4)
        Me.btnGCPrint.Name = "btnGCPrint"
        Me.btnGCPrint.Size = New System.Drawing.Size(100, 23)
        Me.btnGCPrint.TabIndex = 5
        Me.btnGCPrint.Text = "چاپ کارت گارانتی"
        Me.btnGCPrint.UseVisualStyleBackColor = true
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(204, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label10.Size = New System.Drawing.Size(96, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "میانگین درصد سود:"
        '
        'txtPerecent
        '
        Me.txtPerecent.BackColor = System.Drawing.SystemColors.Info
        Me.txtPerecent.ForeColor = System.Drawing.Color.Blue
        Me.txtPerecent.Location = New System.Drawing.Point(84, 6)
        Me.txtPerecent.Name = "txtPerecent"
        Me.txtPerecent.ReadOnly = true
        Me.txtPerecent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPerecent.Size = New System.Drawing.Size(114, 21)
        Me.txtPerecent.TabIndex = 3
        Me.txtPerecent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(421, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "سود کل:"
        '
        'txtBenefit
        '
        Me.txtBenefit.BackColor = System.Drawing.SystemColors.Info
        Me.txtBenefit.ForeColor = System.Drawing.Color.Blue
        Me.txtBenefit.Location = New System.Drawing.Point(306, 6)
        Me.txtBenefit.Name = "txtBenefit"
        Me.txtBenefit.ReadOnly = true
        Me.txtBenefit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBenefit.Size = New System.Drawing.Size(114, 21)
        Me.txtBenefit.TabIndex = 3
        Me.txtBenefit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(587, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "مبلغ كل:"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotal.ForeColor = System.Drawing.Color.Blue
        Me.txtTotal.Location = New System.Drawing.Point(472, 6)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = true
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(114, 21)
        Me.txtTotal.TabIndex = 3
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSum
        '
        Me.lblSum.AutoSize = true
        Me.lblSum.BackColor = System.Drawing.Color.Transparent
        Me.lblSum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSum.Location = New System.Drawing.Point(755, 9)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSum.Size = New System.Drawing.Size(43, 13)
        Me.lblSum.TabIndex = 0
        Me.lblSum.Text = "مجموع:"
        '
        'txtSum
        '
        Me.txtSum.BackColor = System.Drawing.SystemColors.Info
        Me.txtSum.ForeColor = System.Drawing.Color.Blue
        Me.txtSum.Location = New System.Drawing.Point(640, 6)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = true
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
        Me.btnClose.UseVisualStyleBackColor = true
        '
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.lblIDate)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.Label1)
        Me.gbxFilter.Controls.Add(Me.mskTDate)
        Me.gbxFilter.Controls.Add(Me.mskFDate)
        Me.gbxFilter.Controls.Add(Me.Label5)
        Me.gbxFilter.Controls.Add(Me.chkBnf)
        Me.gbxFilter.Controls.Add(Me.lb)
        Me.gbxFilter.Controls.Add(Me.lblGName)
        Me.gbxFilter.Controls.Add(Me.pnlProp5)
        Me.gbxFilter.Controls.Add(Me.pnlProp2)
        Me.gbxFilter.Controls.Add(Me.pnlProp1)
        Me.gbxFilter.Controls.Add(Me.cboGGName)
        Me.gbxFilter.Controls.Add(Me.cboGName)
        Me.gbxFilter.Controls.Add(Me.pnlProp3)
        Me.gbxFilter.Controls.Add(Me.pnlProp4)
        Me.gbxFilter.Controls.Add(Me.pnlProp6)
        Me.gbxFilter.Controls.Add(Me.pnlSBottom)
        Me.gbxFilter.Controls.Add(Me.chkReturned)
        Me.gbxFilter.Controls.Add(Me.chkMaster)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(371, 74)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(469, 352)
        Me.gbxFilter.TabIndex = 0
        Me.gbxFilter.TabStop = false
        Me.gbxFilter.Text = "فيلتر"
        '
        'lblIDate
        '
        Me.lblIDate.AutoSize = true
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.ForeColor = System.Drawing.Color.Black
        Me.lblIDate.Location = New System.Drawing.Point(358, 28)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Size = New System.Drawing.Size(28, 13)
        Me.lblIDate.TabIndex = 51
        Me.lblIDate.Text = "تاريخ"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(338, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "تا"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(337, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "از"
        '
        'mskTDate
        '
        Me.mskTDate.BackColor = System.Drawing.Color.White
        Me.mskTDate.BorderColor = System.Drawing.Color.Teal
        Me.mskTDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.mskTDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskTDate.Day = 26
        Me.mskTDate.EmptyPersianDate = ""
        Me.mskTDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskTDate.Location = New System.Drawing.Point(114, 37)
        Me.mskTDate.Month = 2
        Me.mskTDate.Name = "mskTDate"
        Me.mskTDate.PersianDate = "1399/02/26"
        Me.mskTDate.SelectedDate = "1399/02/26"
        Me.mskTDate.ShowLongDateString = true
        Me.mskTDate.Size = New System.Drawing.Size(217, 21)
        Me.mskTDate.TabIndex = 2
        Me.mskTDate.Year = 1399
        '
        'mskFDate
        '
        Me.mskFDate.BackColor = System.Drawing.Color.White
        Me.mskFDate.BorderColor = System.Drawing.Color.Teal
        Me.mskFDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.mskFDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskFDate.Day = 26
        Me.mskFDate.EmptyPersianDate = ""
        Me.mskFDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskFDate.Location = New System.Drawing.Point(114, 13)
        Me.mskFDate.Month = 2
        Me.mskFDate.Name = "mskFDate"
        Me.mskFDate.PersianDate = "1399/02/26"
        Me.mskFDate.SelectedDate = "1399/02/26"
        Me.mskFDate.ShowLongDateString = true
        Me.mskFDate.Size = New System.Drawing.Size(217, 21)
        Me.mskFDate.TabIndex = 1
        Me.mskFDate.Year = 1399
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(174, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "گروه"
        '
        'chkBnf
        '
        Me.chkBnf.AutoSize = true
        Me.chkBnf.Checked = true
        Me.chkBnf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBnf.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBnf.ForeColor = System.Drawing.Color.Black
        Me.chkBnf.Location = New System.Drawing.Point(27, 33)
        Me.chkBnf.Name = "chkBnf"
        Me.chkBnf.Size = New System.Drawing.Size(58, 17)
        Me.chkBnf.TabIndex = 7
        Me.chkBnf.Text = "chkBnf"
        Me.chkBnf.UseVisualStyleBackColor = true
        Me.chkBnf.Visible = false
        '
        'lb
        '
        Me.lb.CheckOnClick = true
        Me.lb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lb.FormattingEnabled = true
        Me.lb.Location = New System.Drawing.Point(3, 13)
        Me.lb.Name = "lb"
        Me.lb.Size = New System.Drawing.Size(95, 20)
        Me.lb.TabIndex = 20
        Me.lb.Visible = false
        '
        'lblGName
        '
        Me.lblGName.AutoSize = true
        Me.lblGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblGName.ForeColor = System.Drawing.Color.Black
        Me.lblGName.Location = New System.Drawing.Point(403, 93)
        Me.lblGName.Name = "lblGName"
        Me.lblGName.Size = New System.Drawing.Size(22, 13)
        Me.lblGName.TabIndex = 21
        Me.lblGName.Text = "کالا"
        '
        'pnlProp5
        '
        Me.pnlProp5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlProp5.Controls.Add(Me.lblProp5)
        Me.pnlProp5.Controls.Add(Me.cboProp5)
        Me.pnlProp5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp5.Location = New System.Drawing.Point(249, 180)
        Me.pnlProp5.Name = "pnlProp5"
        Me.pnlProp5.Size = New System.Drawing.Size(208, 32)
        Me.pnlProp5.TabIndex = 16
        Me.pnlProp5.Visible = false
        '
        'lblProp5
        '
        Me.lblProp5.AutoSize = true
        Me.lblProp5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp5.ForeColor = System.Drawing.Color.Black
        Me.lblProp5.Location = New System.Drawing.Point(131, 8)
        Me.lblProp5.Name = "lblProp5"
        Me.lblProp5.Size = New System.Drawing.Size(45, 13)
        Me.lblProp5.TabIndex = 0
        Me.lblProp5.Text = "lblProp5"
        '
        'cboProp5
        '
        Me.cboProp5.FormattingEnabled = true
        Me.cboProp5.Location = New System.Drawing.Point(6, 5)
        Me.cboProp5.Name = "cboProp5"
        Me.cboProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp5.Size = New System.Drawing.Size(123, 21)
        Me.cboProp5.TabIndex = 1
        '
        'pnlProp2
        '
        Me.pnlProp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlProp2.Controls.Add(Me.lblProp2)
        Me.pnlProp2.Controls.Add(Me.cboProp2)
        Me.pnlProp2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp2.Location = New System.Drawing.Point(41, 116)
        Me.pnlProp2.Name = "pnlProp2"
        Me.pnlProp2.Size = New System.Drawing.Size(208, 32)
        Me.pnlProp2.TabIndex = 13
        Me.pnlProp2.Visible = false
        '
        'lblProp2
        '
        Me.lblProp2.AutoSize = true
        Me.lblProp2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp2.ForeColor = System.Drawing.Color.Black
        Me.lblProp2.Location = New System.Drawing.Point(130, 8)
        Me.lblProp2.Name = "lblProp2"
        Me.lblProp2.Size = New System.Drawing.Size(45, 13)
        Me.lblProp2.TabIndex = 0
        Me.lblProp2.Text = "lblProp2"
        '
        'cboProp2
        '
        Me.cboProp2.FormattingEnabled = true
        Me.cboProp2.Location = New System.Drawing.Point(5, 5)
        Me.cboProp2.Name = "cboProp2"
        Me.cboProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp2.Size = New System.Drawing.Size(123, 21)
        Me.cboProp2.TabIndex = 1
        '
        'pnlProp1
        '
        Me.pnlProp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlProp1.Controls.Add(Me.lblProp1)
        Me.pnlProp1.Controls.Add(Me.cboProp1)
        Me.pnlProp1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp1.Location = New System.Drawing.Point(249, 116)
        Me.pnlProp1.Name = "pnlProp1"
        Me.pnlProp1.Size = New System.Drawing.Size(208, 32)
        Me.pnlProp1.TabIndex = 12
        Me.pnlProp1.Visible = false
        '
        'lblProp1
        '
        Me.lblProp1.AutoSize = true
        Me.lblProp1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp1.ForeColor = System.Drawing.Color.Black
        Me.lblProp1.Location = New System.Drawing.Point(131, 8)
        Me.lblProp1.Name = "lblProp1"
        Me.lblProp1.Size = New System.Drawing.Size(45, 13)
        Me.lblProp1.TabIndex = 0
        Me.lblProp1.Text = "lblProp1"
        '
        'cboProp1
        '
        Me.cboProp1.FormattingEnabled = true
        Me.cboProp1.Location = New System.Drawing.Point(6, 5)
        Me.cboProp1.Name = "cboProp1"
        Me.cboProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp1.Size = New System.Drawing.Size(123, 21)
        Me.cboProp1.TabIndex = 1
        '
        'cboGGName
        '
        Me.cboGGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGGName.FormattingEnabled = true
        Me.cboGGName.Location = New System.Drawing.Point(5, 93)
        Me.cboGGName.Name = "cboGGName"
        Me.cboGGName.Size = New System.Drawing.Size(162, 21)
        Me.cboGGName.TabIndex = 11
        '
        'cboGName
        '
        Me.cboGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGName.FormattingEnabled = true
        Me.cboGName.Location = New System.Drawing.Point(205, 90)
        Me.cboGName.Name = "cboGName"
        Me.cboGName.Size = New System.Drawing.Size(185, 21)
        Me.cboGName.TabIndex = 9
        '
        'pnlProp3
        '
        Me.pnlProp3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlProp3.Controls.Add(Me.lblProp3)
        Me.pnlProp3.Controls.Add(Me.cboProp3)
        Me.pnlProp3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp3.Location = New System.Drawing.Point(249, 148)
        Me.pnlProp3.Name = "pnlProp3"
        Me.pnlProp3.Size = New System.Drawing.Size(208, 32)
        Me.pnlProp3.TabIndex = 14
        Me.pnlProp3.Visible = false
        '
        'lblProp3
        '
        Me.lblProp3.AutoSize = true
        Me.lblProp3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp3.ForeColor = System.Drawing.Color.Black
        Me.lblProp3.Location = New System.Drawing.Point(131, 8)
        Me.lblProp3.Name = "lblProp3"
        Me.lblProp3.Size = New System.Drawing.Size(45, 13)
        Me.lblProp3.TabIndex = 0
        Me.lblProp3.Text = "lblProp3"
        '
        'cboProp3
        '
        Me.cboProp3.FormattingEnabled = true
        Me.cboProp3.Location = New System.Drawing.Point(6, 5)
        Me.cboProp3.Name = "cboProp3"
        Me.cboProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp3.Size = New System.Drawing.Size(123, 21)
        Me.cboProp3.TabIndex = 1
        '
        'pnlProp4
        '
        Me.pnlProp4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlProp4.Controls.Add(Me.lblProp4)
        Me.pnlProp4.Controls.Add(Me.cboProp4)
        Me.pnlProp4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp4.Location = New System.Drawing.Point(41, 148)
        Me.pnlProp4.Name = "pnlProp4"
        Me.pnlProp4.Size = New System.Drawing.Size(208, 32)
        Me.pnlProp4.TabIndex = 15
        Me.pnlProp4.Visible = false
        '
        'lblProp4
        '
        Me.lblProp4.AutoSize = true
        Me.lblProp4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp4.ForeColor = System.Drawing.Color.Black
        Me.lblProp4.Location = New System.Drawing.Point(130, 8)
        Me.lblProp4.Name = "lblProp4"
        Me.lblProp4.Size = New System.Drawing.Size(45, 13)
        Me.lblProp4.TabIndex = 0
        Me.lblProp4.Text = "lblProp4"
        '
        'cboProp4
        '
        Me.cboProp4.FormattingEnabled = true
        Me.cboProp4.Location = New System.Drawing.Point(5, 5)
        Me.cboProp4.Name = "cboProp4"
        Me.cboProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp4.Size = New System.Drawing.Size(123, 21)
        Me.cboProp4.TabIndex = 1
        '
        'pnlProp6
        '
        Me.pnlProp6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlProp6.Controls.Add(Me.lblProp6)
        Me.pnlProp6.Controls.Add(Me.cboProp6)
        Me.pnlProp6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp6.Location = New System.Drawing.Point(41, 180)
        Me.pnlProp6.Name = "pnlProp6"
        Me.pnlProp6.Size = New System.Drawing.Size(208, 32)
        Me.pnlProp6.TabIndex = 17
        Me.pnlProp6.Visible = false
        '
        'lblProp6
        '
        Me.lblProp6.AutoSize = true
        Me.lblProp6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblProp6.ForeColor = System.Drawing.Color.Black
        Me.lblProp6.Location = New System.Drawing.Point(130, 8)
        Me.lblProp6.Name = "lblProp6"
        Me.lblProp6.Size = New System.Drawing.Size(45, 13)
        Me.lblProp6.TabIndex = 0
        Me.lblProp6.Text = "lblProp6"
        '
        'cboProp6
        '
        Me.cboProp6.FormattingEnabled = true
        Me.cboProp6.Location = New System.Drawing.Point(5, 5)
        Me.cboProp6.Name = "cboProp6"
        Me.cboProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp6.Size = New System.Drawing.Size(123, 21)
        Me.cboProp6.TabIndex = 1
        '
        'pnlSBottom
        '
        Me.pnlSBottom.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlSBottom.Controls.Add(Me.cboMtID)
        Me.pnlSBottom.Controls.Add(Me.Label9)
        Me.pnlSBottom.Controls.Add(Me.Label8)
        Me.pnlSBottom.Controls.Add(Me.cboUser)
        Me.pnlSBottom.Controls.Add(Me.Label7)
        Me.pnlSBottom.Controls.Add(Me.Label6)
        Me.pnlSBottom.Controls.Add(Me.chkBenefit)
        Me.pnlSBottom.Controls.Add(Me.lblPName)
        Me.pnlSBottom.Controls.Add(Me.cboPGName)
        Me.pnlSBottom.Controls.Add(Me.cboPName)
        Me.pnlSBottom.Controls.Add(Me.btnOK)
        Me.pnlSBottom.Controls.Add(Me.cboPtName)
        Me.pnlSBottom.Controls.Add(Me.btnCancel)
        Me.pnlSBottom.Location = New System.Drawing.Point(0, 234)
        Me.pnlSBottom.Name = "pnlSBottom"
        Me.pnlSBottom.Size = New System.Drawing.Size(469, 118)
        Me.pnlSBottom.TabIndex = 18
        '
        'cboMtID
        '
        Me.cboMtID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboMtID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMtID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMtID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboMtID.FormattingEnabled = true
        Me.cboMtID.Location = New System.Drawing.Point(205, 35)
        Me.cboMtID.Name = "cboMtID"
        Me.cboMtID.Size = New System.Drawing.Size(185, 21)
        Me.cboMtID.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(402, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "نام بازار یاب"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(170, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "کاربر"
        '
        'cboUser
        '
        Me.cboUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboUser.FormattingEnabled = true
        Me.cboUser.Location = New System.Drawing.Point(5, 36)
        Me.cboUser.Name = "cboUser"
        Me.cboUser.Size = New System.Drawing.Size(161, 21)
        Me.cboUser.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(429, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "بخش"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(172, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "گروه"
        '
        'chkBenefit
        '
        Me.chkBenefit.AutoSize = true
        Me.chkBenefit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBenefit.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkBenefit.Location = New System.Drawing.Point(79, 68)
        Me.chkBenefit.Name = "chkBenefit"
        Me.chkBenefit.Size = New System.Drawing.Size(87, 17)
        Me.chkBenefit.TabIndex = 8
        Me.chkBenefit.Text = "محاسبه سود"
        Me.chkBenefit.UseVisualStyleBackColor = true
        '
        'lblPName
        '
        Me.lblPName.AutoSize = true
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPName.ForeColor = System.Drawing.Color.Black
        Me.lblPName.Location = New System.Drawing.Point(422, 10)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.Size = New System.Drawing.Size(38, 13)
        Me.lblPName.TabIndex = 0
        Me.lblPName.Text = "شخص"
        '
        'cboPGName
        '
        Me.cboPGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPGName.FormattingEnabled = true
        Me.cboPGName.Location = New System.Drawing.Point(5, 6)
        Me.cboPGName.Name = "cboPGName"
        Me.cboPGName.Size = New System.Drawing.Size(161, 21)
        Me.cboPGName.TabIndex = 3
        '
        'cboPName
        '
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = true
        Me.cboPName.Location = New System.Drawing.Point(205, 7)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.Size = New System.Drawing.Size(185, 21)
        Me.cboPName.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(244, 92)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(78, 20)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = true
        '
        'cboPtName
        '
        Me.cboPtName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPtName.FormattingEnabled = true
        Me.cboPtName.Location = New System.Drawing.Point(205, 62)
        Me.cboPtName.Name = "cboPtName"
        Me.cboPtName.Size = New System.Drawing.Size(185, 21)
        Me.cboPtName.TabIndex = 5
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(165, 92)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(73, 20)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = true
        '
        'chkReturned
        '
        Me.chkReturned.AutoSize = true
        Me.chkReturned.Checked = true
        Me.chkReturned.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReturned.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkReturned.ForeColor = System.Drawing.Color.Black
        Me.chkReturned.Location = New System.Drawing.Point(169, 67)
        Me.chkReturned.Name = "chkReturned"
        Me.chkReturned.Size = New System.Drawing.Size(102, 17)
        Me.chkReturned.TabIndex = 6
        Me.chkReturned.Text = "برگشت از فروش"
        Me.chkReturned.UseVisualStyleBackColor = true
        '
        'chkMaster
        '
        Me.chkMaster.AutoSize = true
        Me.chkMaster.Checked = true
        Me.chkMaster.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMaster.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkMaster.ForeColor = System.Drawing.Color.Black
        Me.chkMaster.Location = New System.Drawing.Point(308, 67)
        Me.chkMaster.Name = "chkMaster"
        Me.chkMaster.Size = New System.Drawing.Size(47, 17)
        Me.chkMaster.TabIndex = 5
        Me.chkMaster.Text = "خريد"
        Me.chkMaster.UseVisualStyleBackColor = true
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = false
        Me.dgv.AllowUserToDeleteRows = false
        Me.dgv.AllowUserToResizeRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer), CType(CType(51,Byte),Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.GCode, Me.SpecialCode, Me.IDate, Me.GName, Me.BaseQuantity, Me.Oft, Me.Tedad, Me.colWTedad, Me.Fi, Me.FiNP, Me.Discount, Me.SanadID, Me.Factor, Me.Code, Me.PID, Me.PName, Me.SID, Me.SName, Me.PtID, Me.PtName, Me.Benefit, Me.Perecent, Me.Prop1, Me.Prop2, Me.Prop3, Me.Prop4, Me.Prop5, Me.Prop6, Me.Amount, Me.Description, Me.HTel, Me.STel, Me.MTel, Me.Fax, Me.HAddress, Me.SAddress, Me.IVID})
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = true
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = false
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(1048, 475)
        Me.dgv.TabIndex = 2
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = true
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.RadifNo.Width = 50
        '
        'GCode
        '
        Me.GCode.HeaderText = "كد كالا"
        Me.GCode.Name = "GCode"
        Me.GCode.ReadOnly = true
        '
        'SpecialCode
        '
        Me.SpecialCode.HeaderText = "کد ویژه"
        Me.SpecialCode.Name = "SpecialCode"
        Me.SpecialCode.ReadOnly = true
        '
        'IDate
        '
        Me.IDate.HeaderText = "تاریخ"
        Me.IDate.Name = "IDate"
        Me.IDate.ReadOnly = true
        Me.IDate.Width = 50
        '
        'GName
        '
        Me.GName.HeaderText = "نام كالا"
        Me.GName.Name = "GName"
        Me.GName.ReadOnly = true
        Me.GName.Width = 70
        '
        'BaseQuantity
        '
        Me.BaseQuantity.HeaderText = "مقدار پایه"
        Me.BaseQuantity.Name = "BaseQuantity"
        Me.BaseQuantity.ReadOnly = true
        '
        'Oft
        '
        Me.Oft.HeaderText = "افت"
        Me.Oft.Name = "Oft"
        Me.Oft.ReadOnly = true
        '
        'Tedad
        '
        DataGridViewCellStyle3.Format = "###,0.##"
        Me.Tedad.DefaultCellStyle = DataGridViewCellStyle3
        Me.Tedad.HeaderText = "مقدار"
        Me.Tedad.Name = "Tedad"
        Me.Tedad.ReadOnly = true
        Me.Tedad.Width = 50
        '
        'colWTedad
        '
        Me.colWTedad.HeaderText = "موجودی - نوع"
        Me.colWTedad.Name = "colWTedad"
        Me.colWTedad.ReadOnly = true
        '
        'Fi
        '
        DataGridViewCellStyle4.Format = "###,0.##"
        Me.Fi.DefaultCellStyle = DataGridViewCellStyle4
        Me.Fi.HeaderText = "قیمت واحد"
        Me.Fi.Name = "Fi"
        Me.Fi.ReadOnly = true
        '
        'FiNP
        '
        DataGridViewCellStyle5.Format = "###,0.##"
        Me.FiNP.DefaultCellStyle = DataGridViewCellStyle5
        Me.FiNP.HeaderText = "قيمت ناخالص"
        Me.FiNP.Name = "FiNP"
        Me.FiNP.ReadOnly = true
        Me.FiNP.Visible = false
        '
        'Discount
        '
        Me.Discount.HeaderText = "ميزان تخفيف"
        Me.Discount.Name = "Discount"
        Me.Discount.ReadOnly = true
        Me.Discount.Visible = false
        '
        'SanadID
        '
        Me.SanadID.HeaderText = "سند"
        Me.SanadID.Name = "SanadID"
        Me.SanadID.ReadOnly = true
        Me.SanadID.Width = 50
        '
        'Factor
        '
        Me.Factor.HeaderText = "فاکتور"
        Me.Factor.Name = "Factor"
        Me.Factor.ReadOnly = true
        Me.Factor.Width = 50
        '
        'Code
        '
        Me.Code.HeaderText = "شماره فاکتور"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = true
        '
        'PID
        '
        Me.PID.HeaderText = "PID"
        Me.PID.Name = "PID"
        Me.PID.ReadOnly = true
        Me.PID.Visible = false
        '
        'PName
        '
        Me.PName.HeaderText = "نام شخص"
        Me.PName.Name = "PName"
        Me.PName.ReadOnly = true
        '
        'SID
        '
        Me.SID.HeaderText = "SID"
        Me.SID.Name = "SID"
        Me.SID.ReadOnly = true
        Me.SID.Visible = false
        '
        'SName
        '
        Me.SName.HeaderText = "انبار"
        Me.SName.Name = "SName"
        Me.SName.ReadOnly = true
        Me.SName.Width = 50
        '
        'PtID
        '
        Me.PtID.HeaderText = "PtID"
        Me.PtID.Name = "PtID"
        Me.PtID.ReadOnly = true
        Me.PtID.Visible = false
        '
        'PtName
        '
        Me.PtName.HeaderText = "بخش"
        Me.PtName.Name = "PtName"
        Me.PtName.ReadOnly = true
        Me.PtName.Width = 50
        '
        'Benefit
        '
        DataGridViewCellStyle6.Format = "###,0.##"
        Me.Benefit.DefaultCellStyle = DataGridViewCellStyle6
        Me.Benefit.HeaderText = "سود/زیان"
        Me.Benefit.Name = "Benefit"
        Me.Benefit.ReadOnly = true
        '
        'Perecent
        '
        Me.Perecent.HeaderText = "در صد سود"
        Me.Perecent.Name = "Perecent"
        Me.Perecent.ReadOnly = true
        '
        'Prop1
        '
        Me.Prop1.HeaderText = "Prop1"
        Me.Prop1.Name = "Prop1"
        Me.Prop1.ReadOnly = true
        Me.Prop1.Visible = false
        '
        'Prop2
        '
        Me.Prop2.HeaderText = "Prop2"
        Me.Prop2.Name = "Prop2"
        Me.Prop2.ReadOnly = true
        Me.Prop2.Visible = false
        '
        'Prop3
        '
        Me.Prop3.HeaderText = "Prop3"
        Me.Prop3.Name = "Prop3"
        Me.Prop3.ReadOnly = true
        Me.Prop3.Visible = false
        '
        'Prop4
        '
        Me.Prop4.HeaderText = "Prop4"
        Me.Prop4.Name = "Prop4"
        Me.Prop4.ReadOnly = true
        Me.Prop4.Visible = false
        '
        'Prop5
        '
        Me.Prop5.HeaderText = "Prop5"
        Me.Prop5.Name = "Prop5"
        Me.Prop5.ReadOnly = true
        Me.Prop5.Visible = false
        '
        'Prop6
        '
        Me.Prop6.HeaderText = "Prop6"
        Me.Prop6.Name = "Prop6"
        Me.Prop6.ReadOnly = true
        Me.Prop6.Visible = false
        '
        'Amount
        '
        DataGridViewCellStyle7.Format = "###,0.##"
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle7
        Me.Amount.HeaderText = "مبلغ كل"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = true
        '
        'Description
        '
        Me.Description.HeaderText = "توضيحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = true
        '
        'HTel
        '
        Me.HTel.HeaderText = "تلفن منزل"
        Me.HTel.Name = "HTel"
        Me.HTel.ReadOnly = true
        '
        'STel
        '
        Me.STel.HeaderText = "تلفن محل کار"
        Me.STel.Name = "STel"
        Me.STel.ReadOnly = true
        '
        'MTel
        '
        Me.MTel.HeaderText = "موبایل"
        Me.MTel.Name = "MTel"
        Me.MTel.ReadOnly = true
        '
        'Fax
        '
        Me.Fax.HeaderText = "فکس"
        Me.Fax.Name = "Fax"
        Me.Fax.ReadOnly = true
        '
        'HAddress
        '
        Me.HAddress.HeaderText = "آدرس منزل"
        Me.HAddress.Name = "HAddress"
        Me.HAddress.ReadOnly = true
        '
        'SAddress
        '
        Me.SAddress.HeaderText = "آدرس محل کار"
        Me.SAddress.Name = "SAddress"
        Me.SAddress.ReadOnly = true
        '
        'IVID
        '
        Me.IVID.HeaderText = "سريال فاكتور"
        Me.IVID.Name = "IVID"
        Me.IVID.ReadOnly = true
        '
        'frmIVHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1048, 536)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = false
        Me.Name = "frmIVHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "خريدها"
        Me.tls.ResumeLayout(false)
        Me.tls.PerformLayout
        Me.pnlBottom.ResumeLayout(false)
        Me.pnlBottom.PerformLayout
        Me.gbxFilter.ResumeLayout(false)
        Me.gbxFilter.PerformLayout
        Me.pnlProp5.ResumeLayout(false)
        Me.pnlProp5.PerformLayout
        Me.pnlProp2.ResumeLayout(false)
        Me.pnlProp2.PerformLayout
        Me.pnlProp1.ResumeLayout(false)
        Me.pnlProp1.PerformLayout
        Me.pnlProp3.ResumeLayout(false)
        Me.pnlProp3.PerformLayout
        Me.pnlProp4.ResumeLayout(false)
        Me.pnlProp4.PerformLayout
        Me.pnlProp6.ResumeLayout(false)
        Me.pnlProp6.PerformLayout
        Me.pnlSBottom.ResumeLayout(false)
        Me.pnlSBottom.PerformLayout
        CType(Me.dgv,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
