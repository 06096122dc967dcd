<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGHistory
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGHistory))
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpecialCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tedad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WTedad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Factor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PtID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PtName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mojoodi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WMojoodi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prop6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bnf = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblSumTedad = New System.Windows.Forms.Label()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboSName = New System.Windows.Forms.ComboBox()
        Me.cboGName = New System.Windows.Forms.ComboBox()
        Me.pnlSBottom = New System.Windows.Forms.Panel()
        Me.chkTemp = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlProp6 = New System.Windows.Forms.Panel()
        Me.chkProp6 = New System.Windows.Forms.CheckBox()
        Me.cboProp6 = New System.Windows.Forms.ComboBox()
        Me.pnlProp4 = New System.Windows.Forms.Panel()
        Me.chkProp4 = New System.Windows.Forms.CheckBox()
        Me.cboProp4 = New System.Windows.Forms.ComboBox()
        Me.pnlProp3 = New System.Windows.Forms.Panel()
        Me.chkProp3 = New System.Windows.Forms.CheckBox()
        Me.cboProp3 = New System.Windows.Forms.ComboBox()
        Me.pnlProp1 = New System.Windows.Forms.Panel()
        Me.chkProp1 = New System.Windows.Forms.CheckBox()
        Me.cboProp1 = New System.Windows.Forms.ComboBox()
        Me.pnlProp2 = New System.Windows.Forms.Panel()
        Me.chkProp2 = New System.Windows.Forms.CheckBox()
        Me.cboProp2 = New System.Windows.Forms.ComboBox()
        Me.pnlProp5 = New System.Windows.Forms.Panel()
        Me.chkProp5 = New System.Windows.Forms.CheckBox()
        Me.cboProp5 = New System.Windows.Forms.ComboBox()
        Me.chkGGID = New System.Windows.Forms.CheckBox()
        Me.cboGGID = New System.Windows.Forms.ComboBox()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.tls.SuspendLayout()
        Me.pnlSBottom.SuspendLayout()
        Me.pnlProp6.SuspendLayout()
        Me.pnlProp4.SuspendLayout()
        Me.pnlProp3.SuspendLayout()
        Me.pnlProp1.SuspendLayout()
        Me.pnlProp2.SuspendLayout()
        Me.pnlProp5.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.SanadID, Me.GCode, Me.SpecialCode, Me.GName, Me.Tedad, Me.WTedad, Me.Fi, Me.Factor, Me.Code, Me.IDate, Me.PName, Me.SID, Me.SName, Me.PtID, Me.PtName, Me.Total, Me.Mojoodi, Me.WMojoodi, Me.Prop1, Me.Prop2, Me.Prop3, Me.Prop4, Me.Prop5, Me.Prop6, Me.ID, Me.IVID, Me.DID, Me.Bnf})
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(1234, 379)
        Me.dgv.TabIndex = 2
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.RadifNo.Width = 77
        '
        'SanadID
        '
        Me.SanadID.HeaderText = "سند"
        Me.SanadID.Name = "SanadID"
        Me.SanadID.ReadOnly = True
        Me.SanadID.Width = 77
        '
        'GCode
        '
        Me.GCode.HeaderText = "کد کالا"
        Me.GCode.Name = "GCode"
        Me.GCode.ReadOnly = True
        Me.GCode.Visible = False
        '
        'SpecialCode
        '
        Me.SpecialCode.HeaderText = "کد ویژه"
        Me.SpecialCode.Name = "SpecialCode"
        Me.SpecialCode.ReadOnly = True
        Me.SpecialCode.Width = 77
        '
        'GName
        '
        Me.GName.HeaderText = "نام كالا"
        Me.GName.Name = "GName"
        Me.GName.ReadOnly = True
        Me.GName.Visible = False
        '
        'Tedad
        '
        DataGridViewCellStyle9.Format = "###,0.##"
        Me.Tedad.DefaultCellStyle = DataGridViewCellStyle9
        Me.Tedad.HeaderText = "تعداد"
        Me.Tedad.Name = "Tedad"
        Me.Tedad.ReadOnly = True
        Me.Tedad.Width = 77
        '
        'WTedad
        '
        Me.WTedad.HeaderText = "تعداد-نوع"
        Me.WTedad.Name = "WTedad"
        Me.WTedad.ReadOnly = True
        Me.WTedad.Width = 77
        '
        'Fi
        '
        DataGridViewCellStyle10.Format = "###,0.##"
        Me.Fi.DefaultCellStyle = DataGridViewCellStyle10
        Me.Fi.HeaderText = "قیمت واحد"
        Me.Fi.Name = "Fi"
        Me.Fi.ReadOnly = True
        Me.Fi.Width = 77
        '
        'Factor
        '
        Me.Factor.HeaderText = "فاکتور"
        Me.Factor.Name = "Factor"
        Me.Factor.ReadOnly = True
        Me.Factor.Width = 77
        '
        'Code
        '
        Me.Code.HeaderText = "شماره فاکتور"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = True
        Me.Code.Width = 77
        '
        'IDate
        '
        Me.IDate.HeaderText = "تاریخ"
        Me.IDate.Name = "IDate"
        Me.IDate.ReadOnly = True
        Me.IDate.Width = 76
        '
        'PName
        '
        Me.PName.HeaderText = "شخص"
        Me.PName.Name = "PName"
        Me.PName.ReadOnly = True
        Me.PName.Width = 77
        '
        'SID
        '
        Me.SID.HeaderText = "SID"
        Me.SID.Name = "SID"
        Me.SID.ReadOnly = True
        Me.SID.Visible = False
        '
        'SName
        '
        Me.SName.HeaderText = "انبار"
        Me.SName.Name = "SName"
        Me.SName.ReadOnly = True
        Me.SName.Width = 77
        '
        'PtID
        '
        Me.PtID.HeaderText = "PtID"
        Me.PtID.Name = "PtID"
        Me.PtID.ReadOnly = True
        Me.PtID.Visible = False
        '
        'PtName
        '
        Me.PtName.HeaderText = "بخش"
        Me.PtName.Name = "PtName"
        Me.PtName.ReadOnly = True
        Me.PtName.Width = 77
        '
        'Total
        '
        DataGridViewCellStyle11.Format = "###,0.##"
        Me.Total.DefaultCellStyle = DataGridViewCellStyle11
        Me.Total.HeaderText = "مبلغ كل"
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Width = 77
        '
        'Mojoodi
        '
        DataGridViewCellStyle12.Format = "###,0.##"
        Me.Mojoodi.DefaultCellStyle = DataGridViewCellStyle12
        Me.Mojoodi.HeaderText = "موجودی"
        Me.Mojoodi.Name = "Mojoodi"
        Me.Mojoodi.ReadOnly = True
        Me.Mojoodi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Mojoodi.Width = 77
        '
        'WMojoodi
        '
        Me.WMojoodi.HeaderText = "موجودی-نوع"
        Me.WMojoodi.Name = "WMojoodi"
        Me.WMojoodi.ReadOnly = True
        Me.WMojoodi.Width = 77
        '
        'Prop1
        '
        Me.Prop1.HeaderText = "Prop1"
        Me.Prop1.Name = "Prop1"
        Me.Prop1.ReadOnly = True
        Me.Prop1.Visible = False
        '
        'Prop2
        '
        Me.Prop2.HeaderText = "Prop2"
        Me.Prop2.Name = "Prop2"
        Me.Prop2.ReadOnly = True
        Me.Prop2.Visible = False
        '
        'Prop3
        '
        Me.Prop3.HeaderText = "Prop3"
        Me.Prop3.Name = "Prop3"
        Me.Prop3.ReadOnly = True
        Me.Prop3.Visible = False
        '
        'Prop4
        '
        Me.Prop4.HeaderText = "Prop4"
        Me.Prop4.Name = "Prop4"
        Me.Prop4.ReadOnly = True
        Me.Prop4.Visible = False
        '
        'Prop5
        '
        Me.Prop5.HeaderText = "Prop5"
        Me.Prop5.Name = "Prop5"
        Me.Prop5.ReadOnly = True
        Me.Prop5.Visible = False
        '
        'Prop6
        '
        Me.Prop6.HeaderText = "Prop6"
        Me.Prop6.Name = "Prop6"
        Me.Prop6.ReadOnly = True
        Me.Prop6.Visible = False
        '
        'ID
        '
        Me.ID.HeaderText = "سریال"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 77
        '
        'IVID
        '
        Me.IVID.HeaderText = "IVID"
        Me.IVID.Name = "IVID"
        Me.IVID.ReadOnly = True
        Me.IVID.Visible = False
        '
        'DID
        '
        Me.DID.HeaderText = "DID"
        Me.DID.Name = "DID"
        Me.DID.ReadOnly = True
        Me.DID.Visible = False
        '
        'Bnf
        '
        Me.Bnf.HeaderText = "Bnf"
        Me.Bnf.Name = "Bnf"
        Me.Bnf.ReadOnly = True
        Me.Bnf.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.lblSumTedad)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 406)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1234, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'lblSumTedad
        '
        Me.lblSumTedad.AutoSize = True
        Me.lblSumTedad.BackColor = System.Drawing.Color.Transparent
        Me.lblSumTedad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSumTedad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSumTedad.Location = New System.Drawing.Point(332, 9)
        Me.lblSumTedad.Name = "lblSumTedad"
        Me.lblSumTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSumTedad.Size = New System.Drawing.Size(80, 13)
        Me.lblSumTedad.TabIndex = 0
        Me.lblSumTedad.Text = "مجموع موجودی"
        '
        'txtSum
        '
        Me.txtSum.BackColor = System.Drawing.SystemColors.Info
        Me.txtSum.ForeColor = System.Drawing.Color.Blue
        Me.txtSum.Location = New System.Drawing.Point(90, 6)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = True
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSum.Size = New System.Drawing.Size(236, 21)
        Me.txtSum.TabIndex = 1
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(7, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(1234, 25)
        Me.tls.TabIndex = 0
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
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(491, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "كالا"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(230, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "انبار"
        '
        'cboSName
        '
        Me.cboSName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboSName.FormattingEnabled = True
        Me.cboSName.Location = New System.Drawing.Point(11, 52)
        Me.cboSName.Name = "cboSName"
        Me.cboSName.Size = New System.Drawing.Size(217, 21)
        Me.cboSName.TabIndex = 5
        '
        'cboGName
        '
        Me.cboGName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGName.FormattingEnabled = True
        Me.cboGName.Location = New System.Drawing.Point(260, 52)
        Me.cboGName.Name = "cboGName"
        Me.cboGName.Size = New System.Drawing.Size(217, 21)
        Me.cboGName.TabIndex = 4
        '
        'pnlSBottom
        '
        Me.pnlSBottom.Controls.Add(Me.chkTemp)
        Me.pnlSBottom.Controls.Add(Me.btnCancel)
        Me.pnlSBottom.Controls.Add(Me.btnOK)
        Me.pnlSBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSBottom.Location = New System.Drawing.Point(3, 206)
        Me.pnlSBottom.Name = "pnlSBottom"
        Me.pnlSBottom.Size = New System.Drawing.Size(521, 32)
        Me.pnlSBottom.TabIndex = 15
        '
        'chkTemp
        '
        Me.chkTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTemp.AutoSize = True
        Me.chkTemp.Checked = True
        Me.chkTemp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkTemp.ForeColor = System.Drawing.Color.Black
        Me.chkTemp.Location = New System.Drawing.Point(288, 8)
        Me.chkTemp.Name = "chkTemp"
        Me.chkTemp.Size = New System.Drawing.Size(219, 17)
        Me.chkTemp.TabIndex = 0
        Me.chkTemp.Text = "فاكتور فروش هاي موقت در نظر گرفته شود"
        Me.chkTemp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(3, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(84, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'pnlProp6
        '
        Me.pnlProp6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProp6.Controls.Add(Me.chkProp6)
        Me.pnlProp6.Controls.Add(Me.cboProp6)
        Me.pnlProp6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp6.Location = New System.Drawing.Point(13, 143)
        Me.pnlProp6.Name = "pnlProp6"
        Me.pnlProp6.Size = New System.Drawing.Size(247, 32)
        Me.pnlProp6.TabIndex = 14
        Me.pnlProp6.Visible = False
        '
        'chkProp6
        '
        Me.chkProp6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkProp6.AutoSize = True
        Me.chkProp6.Location = New System.Drawing.Point(167, 8)
        Me.chkProp6.Name = "chkProp6"
        Me.chkProp6.Size = New System.Drawing.Size(70, 17)
        Me.chkProp6.TabIndex = 0
        Me.chkProp6.Text = "chkProp6"
        Me.chkProp6.UseVisualStyleBackColor = True
        '
        'cboProp6
        '
        Me.cboProp6.Enabled = False
        Me.cboProp6.FormattingEnabled = True
        Me.cboProp6.Location = New System.Drawing.Point(5, 5)
        Me.cboProp6.Name = "cboProp6"
        Me.cboProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp6.Size = New System.Drawing.Size(123, 21)
        Me.cboProp6.TabIndex = 1
        '
        'pnlProp4
        '
        Me.pnlProp4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProp4.Controls.Add(Me.chkProp4)
        Me.pnlProp4.Controls.Add(Me.cboProp4)
        Me.pnlProp4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp4.Location = New System.Drawing.Point(13, 111)
        Me.pnlProp4.Name = "pnlProp4"
        Me.pnlProp4.Size = New System.Drawing.Size(247, 32)
        Me.pnlProp4.TabIndex = 12
        Me.pnlProp4.Visible = False
        '
        'chkProp4
        '
        Me.chkProp4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkProp4.AutoSize = True
        Me.chkProp4.Location = New System.Drawing.Point(167, 8)
        Me.chkProp4.Name = "chkProp4"
        Me.chkProp4.Size = New System.Drawing.Size(70, 17)
        Me.chkProp4.TabIndex = 0
        Me.chkProp4.Text = "chkProp4"
        Me.chkProp4.UseVisualStyleBackColor = True
        '
        'cboProp4
        '
        Me.cboProp4.Enabled = False
        Me.cboProp4.FormattingEnabled = True
        Me.cboProp4.Location = New System.Drawing.Point(5, 5)
        Me.cboProp4.Name = "cboProp4"
        Me.cboProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp4.Size = New System.Drawing.Size(123, 21)
        Me.cboProp4.TabIndex = 1
        '
        'pnlProp3
        '
        Me.pnlProp3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProp3.Controls.Add(Me.chkProp3)
        Me.pnlProp3.Controls.Add(Me.cboProp3)
        Me.pnlProp3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp3.Location = New System.Drawing.Point(260, 111)
        Me.pnlProp3.Name = "pnlProp3"
        Me.pnlProp3.Size = New System.Drawing.Size(250, 32)
        Me.pnlProp3.TabIndex = 11
        Me.pnlProp3.Visible = False
        '
        'chkProp3
        '
        Me.chkProp3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkProp3.AutoSize = True
        Me.chkProp3.Location = New System.Drawing.Point(171, 8)
        Me.chkProp3.Name = "chkProp3"
        Me.chkProp3.Size = New System.Drawing.Size(70, 17)
        Me.chkProp3.TabIndex = 0
        Me.chkProp3.Text = "chkProp3"
        Me.chkProp3.UseVisualStyleBackColor = True
        '
        'cboProp3
        '
        Me.cboProp3.Enabled = False
        Me.cboProp3.FormattingEnabled = True
        Me.cboProp3.Location = New System.Drawing.Point(6, 5)
        Me.cboProp3.Name = "cboProp3"
        Me.cboProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp3.Size = New System.Drawing.Size(123, 21)
        Me.cboProp3.TabIndex = 1
        '
        'pnlProp1
        '
        Me.pnlProp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProp1.Controls.Add(Me.chkProp1)
        Me.pnlProp1.Controls.Add(Me.cboProp1)
        Me.pnlProp1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp1.Location = New System.Drawing.Point(260, 79)
        Me.pnlProp1.Name = "pnlProp1"
        Me.pnlProp1.Size = New System.Drawing.Size(250, 32)
        Me.pnlProp1.TabIndex = 9
        Me.pnlProp1.Visible = False
        '
        'chkProp1
        '
        Me.chkProp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkProp1.AutoSize = True
        Me.chkProp1.Location = New System.Drawing.Point(171, 7)
        Me.chkProp1.Name = "chkProp1"
        Me.chkProp1.Size = New System.Drawing.Size(70, 17)
        Me.chkProp1.TabIndex = 0
        Me.chkProp1.Text = "chkProp1"
        Me.chkProp1.UseVisualStyleBackColor = True
        '
        'cboProp1
        '
        Me.cboProp1.Enabled = False
        Me.cboProp1.FormattingEnabled = True
        Me.cboProp1.Location = New System.Drawing.Point(6, 5)
        Me.cboProp1.Name = "cboProp1"
        Me.cboProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp1.Size = New System.Drawing.Size(123, 21)
        Me.cboProp1.TabIndex = 1
        '
        'pnlProp2
        '
        Me.pnlProp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProp2.Controls.Add(Me.chkProp2)
        Me.pnlProp2.Controls.Add(Me.cboProp2)
        Me.pnlProp2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp2.Location = New System.Drawing.Point(13, 79)
        Me.pnlProp2.Name = "pnlProp2"
        Me.pnlProp2.Size = New System.Drawing.Size(247, 32)
        Me.pnlProp2.TabIndex = 10
        Me.pnlProp2.Visible = False
        '
        'chkProp2
        '
        Me.chkProp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkProp2.AutoSize = True
        Me.chkProp2.Location = New System.Drawing.Point(167, 8)
        Me.chkProp2.Name = "chkProp2"
        Me.chkProp2.Size = New System.Drawing.Size(70, 17)
        Me.chkProp2.TabIndex = 0
        Me.chkProp2.Text = "chkProp2"
        Me.chkProp2.UseVisualStyleBackColor = True
        '
        'cboProp2
        '
        Me.cboProp2.Enabled = False
        Me.cboProp2.FormattingEnabled = True
        Me.cboProp2.Location = New System.Drawing.Point(5, 5)
        Me.cboProp2.Name = "cboProp2"
        Me.cboProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp2.Size = New System.Drawing.Size(123, 21)
        Me.cboProp2.TabIndex = 1
        '
        'pnlProp5
        '
        Me.pnlProp5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProp5.Controls.Add(Me.chkProp5)
        Me.pnlProp5.Controls.Add(Me.cboProp5)
        Me.pnlProp5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp5.Location = New System.Drawing.Point(260, 143)
        Me.pnlProp5.Name = "pnlProp5"
        Me.pnlProp5.Size = New System.Drawing.Size(250, 32)
        Me.pnlProp5.TabIndex = 13
        Me.pnlProp5.Visible = False
        '
        'chkProp5
        '
        Me.chkProp5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkProp5.AutoSize = True
        Me.chkProp5.Location = New System.Drawing.Point(171, 8)
        Me.chkProp5.Name = "chkProp5"
        Me.chkProp5.Size = New System.Drawing.Size(70, 17)
        Me.chkProp5.TabIndex = 0
        Me.chkProp5.Text = "chkProp5"
        Me.chkProp5.UseVisualStyleBackColor = True
        '
        'cboProp5
        '
        Me.cboProp5.Enabled = False
        Me.cboProp5.FormattingEnabled = True
        Me.cboProp5.Location = New System.Drawing.Point(6, 5)
        Me.cboProp5.Name = "cboProp5"
        Me.cboProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp5.Size = New System.Drawing.Size(123, 21)
        Me.cboProp5.TabIndex = 1
        '
        'chkGGID
        '
        Me.chkGGID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkGGID.AutoSize = True
        Me.chkGGID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkGGID.ForeColor = System.Drawing.Color.Black
        Me.chkGGID.Location = New System.Drawing.Point(409, 181)
        Me.chkGGID.Name = "chkGGID"
        Me.chkGGID.Size = New System.Drawing.Size(68, 17)
        Me.chkGGID.TabIndex = 0
        Me.chkGGID.Text = "گروه كالا:"
        Me.chkGGID.UseVisualStyleBackColor = True
        Me.chkGGID.Visible = False
        '
        'cboGGID
        '
        Me.cboGGID.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cboGGID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGGID.Enabled = False
        Me.cboGGID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGGID.FormattingEnabled = True
        Me.cboGGID.Location = New System.Drawing.Point(364, 181)
        Me.cboGGID.Name = "cboGGID"
        Me.cboGGID.Size = New System.Drawing.Size(27, 21)
        Me.cboGGID.TabIndex = 1
        Me.cboGGID.Visible = False
        '
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.mskTDate)
        Me.gbxFilter.Controls.Add(Me.lblIDate)
        Me.gbxFilter.Controls.Add(Me.mskFDate)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.Label8)
        Me.gbxFilter.Controls.Add(Me.cboGGID)
        Me.gbxFilter.Controls.Add(Me.chkGGID)
        Me.gbxFilter.Controls.Add(Me.pnlProp5)
        Me.gbxFilter.Controls.Add(Me.pnlProp2)
        Me.gbxFilter.Controls.Add(Me.pnlProp1)
        Me.gbxFilter.Controls.Add(Me.pnlProp3)
        Me.gbxFilter.Controls.Add(Me.pnlProp4)
        Me.gbxFilter.Controls.Add(Me.pnlProp6)
        Me.gbxFilter.Controls.Add(Me.pnlSBottom)
        Me.gbxFilter.Controls.Add(Me.cboGName)
        Me.gbxFilter.Controls.Add(Me.cboSName)
        Me.gbxFilter.Controls.Add(Me.Label4)
        Me.gbxFilter.Controls.Add(Me.Label5)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(314, 81)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(527, 241)
        Me.gbxFilter.TabIndex = 1
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "فيلتر"
        '
        'mskTDate
        '
        Me.mskTDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskTDate.BackColor = System.Drawing.Color.White
        Me.mskTDate.BorderColor = System.Drawing.Color.Teal
        Me.mskTDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskTDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskTDate.Day = 26
        Me.mskTDate.EmptyPersianDate = ""
        Me.mskTDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskTDate.Location = New System.Drawing.Point(11, 20)
        Me.mskTDate.Month = 2
        Me.mskTDate.Name = "mskTDate"
        Me.mskTDate.PersianDate = "1399/02/26"
        Me.mskTDate.SelectedDate = "1399/02/26"
        Me.mskTDate.ShowLongDateString = True
        Me.mskTDate.Size = New System.Drawing.Size(217, 21)
        Me.mskTDate.TabIndex = 3
        Me.mskTDate.Year = 1399
        '
        'lblIDate
        '
        Me.lblIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIDate.AutoSize = True
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.ForeColor = System.Drawing.Color.Black
        Me.lblIDate.Location = New System.Drawing.Point(493, 24)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Size = New System.Drawing.Size(28, 13)
        Me.lblIDate.TabIndex = 43
        Me.lblIDate.Text = "تاريخ"
        '
        'mskFDate
        '
        Me.mskFDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskFDate.BackColor = System.Drawing.Color.White
        Me.mskFDate.BorderColor = System.Drawing.Color.Teal
        Me.mskFDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskFDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskFDate.Day = 26
        Me.mskFDate.EmptyPersianDate = ""
        Me.mskFDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskFDate.Location = New System.Drawing.Point(260, 20)
        Me.mskFDate.Month = 2
        Me.mskFDate.Name = "mskFDate"
        Me.mskFDate.PersianDate = "1399/02/26"
        Me.mskFDate.SelectedDate = "1399/02/26"
        Me.mskFDate.ShowLongDateString = True
        Me.mskFDate.Size = New System.Drawing.Size(217, 21)
        Me.mskFDate.TabIndex = 2
        Me.mskFDate.Year = 1399
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(234, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "تا"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(479, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "از"
        '
        'frmGHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(1234, 440)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmGHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "لیست موجودی"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.pnlSBottom.ResumeLayout(False)
        Me.pnlSBottom.PerformLayout()
        Me.pnlProp6.ResumeLayout(False)
        Me.pnlProp6.PerformLayout()
        Me.pnlProp4.ResumeLayout(False)
        Me.pnlProp4.PerformLayout()
        Me.pnlProp3.ResumeLayout(False)
        Me.pnlProp3.PerformLayout()
        Me.pnlProp1.ResumeLayout(False)
        Me.pnlProp1.PerformLayout()
        Me.pnlProp2.ResumeLayout(False)
        Me.pnlProp2.PerformLayout()
        Me.pnlProp5.ResumeLayout(False)
        Me.pnlProp5.PerformLayout()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgv As DataGridView
    Friend WithEvents pnlBottom As Panel
    Friend WithEvents lblSumTedad As Label
    Friend WithEvents txtSum As TextBox
    Friend WithEvents btnClose As Button
    Friend WithEvents tls As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrint As ToolStripDropDownButton
    Friend WithEvents mnuAllRows As ToolStripMenuItem
    Friend WithEvents mnuSelectedRows As ToolStripMenuItem
    Friend WithEvents RadifNo As DataGridViewTextBoxColumn
    Friend WithEvents SanadID As DataGridViewTextBoxColumn
    Friend WithEvents GCode As DataGridViewTextBoxColumn
    Friend WithEvents SpecialCode As DataGridViewTextBoxColumn
    Friend WithEvents GName As DataGridViewTextBoxColumn
    Friend WithEvents Tedad As DataGridViewTextBoxColumn
    Friend WithEvents WTedad As DataGridViewTextBoxColumn
    Friend WithEvents Fi As DataGridViewTextBoxColumn
    Friend WithEvents Factor As DataGridViewTextBoxColumn
    Friend WithEvents Code As DataGridViewTextBoxColumn
    Friend WithEvents IDate As DataGridViewTextBoxColumn
    Friend WithEvents PName As DataGridViewTextBoxColumn
    Friend WithEvents SID As DataGridViewTextBoxColumn
    Friend WithEvents SName As DataGridViewTextBoxColumn
    Friend WithEvents PtID As DataGridViewTextBoxColumn
    Friend WithEvents PtName As DataGridViewTextBoxColumn
    Friend WithEvents Total As DataGridViewTextBoxColumn
    Friend WithEvents Mojoodi As DataGridViewTextBoxColumn
    Friend WithEvents WMojoodi As DataGridViewTextBoxColumn
    Friend WithEvents Prop1 As DataGridViewTextBoxColumn
    Friend WithEvents Prop2 As DataGridViewTextBoxColumn
    Friend WithEvents Prop3 As DataGridViewTextBoxColumn
    Friend WithEvents Prop4 As DataGridViewTextBoxColumn
    Friend WithEvents Prop5 As DataGridViewTextBoxColumn
    Friend WithEvents Prop6 As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents IVID As DataGridViewTextBoxColumn
    Friend WithEvents DID As DataGridViewTextBoxColumn
    Friend WithEvents Bnf As DataGridViewCheckBoxColumn
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cboSName As ComboBox
    Friend WithEvents cboGName As ComboBox
    Friend WithEvents pnlSBottom As Panel
    Friend WithEvents chkTemp As CheckBox
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents pnlProp6 As Panel
    Friend WithEvents chkProp6 As CheckBox
    Friend WithEvents cboProp6 As ComboBox
    Friend WithEvents pnlProp4 As Panel
    Friend WithEvents chkProp4 As CheckBox
    Friend WithEvents cboProp4 As ComboBox
    Friend WithEvents pnlProp3 As Panel
    Friend WithEvents chkProp3 As CheckBox
    Friend WithEvents cboProp3 As ComboBox
    Friend WithEvents pnlProp1 As Panel
    Friend WithEvents chkProp1 As CheckBox
    Friend WithEvents cboProp1 As ComboBox
    Friend WithEvents pnlProp2 As Panel
    Friend WithEvents chkProp2 As CheckBox
    Friend WithEvents cboProp2 As ComboBox
    Friend WithEvents pnlProp5 As Panel
    Friend WithEvents chkProp5 As CheckBox
    Friend WithEvents cboProp5 As ComboBox
    Friend WithEvents chkGGID As CheckBox
    Friend WithEvents cboGGID As ComboBox
    Friend WithEvents gbxFilter As GroupBox
    Friend WithEvents mskTDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents lblIDate As Label
    Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
End Class
