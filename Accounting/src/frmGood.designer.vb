Partial Class frmGood
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SpecialCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.WTedad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Rial = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ExpireWarn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RUnit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.WUnit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ratio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MinFee = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MaxFee = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PtName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GGName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrderPoint = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tax = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DiscountAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MtPercent = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Active = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.LastFiKh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LastFiFo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Fi51 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PFi1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PFi2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PFi3 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PFi4 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PFi5 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnGroupUpdate = New System.Windows.Forms.Button
        Me.btnBarCode = New System.Windows.Forms.Button
        Me.btnGHistory = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnInsert = New System.Windows.Forms.Button
        Me.txtSum = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtRial = New System.Windows.Forms.TextBox
        Me.lblSumTedad = New System.Windows.Forms.Label
        Me.btnQuantity = New System.Windows.Forms.Button
        Me.gbxFilter = New System.Windows.Forms.GroupBox
        Me.lbxGGroups = New System.Windows.Forms.CheckedListBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkInActive = New System.Windows.Forms.CheckBox
        Me.chkActive = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker
        Me.chkZero = New System.Windows.Forms.CheckBox
        Me.chkOrderPoint = New System.Windows.Forms.CheckBox
        Me.chkTemp = New System.Windows.Forms.CheckBox
        Me.chkRial = New System.Windows.Forms.CheckBox
        Me.chkQuantity = New System.Windows.Forms.CheckBox
        Me.chkOS = New System.Windows.Forms.CheckBox
        Me.chkWS = New System.Windows.Forms.CheckBox
        Me.cboDescription = New System.Windows.Forms.ComboBox
        Me.cboSName = New System.Windows.Forms.ComboBox
        Me.cboPtName = New System.Windows.Forms.ComboBox
        Me.cboGName = New System.Windows.Forms.ComboBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.tls = New System.Windows.Forms.ToolStrip
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btnFilter = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnImport = New System.Windows.Forms.ToolStripButton
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tls.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Code, Me.SpecialCode, Me.Gname, Me.Quantity, Me.WTedad, Me.Rial, Me.ExpireWarn, Me.RUnit, Me.WUnit, Me.Ratio, Me.Fi, Me.Fi1, Me.Fi2, Me.Fi3, Me.Fi4, Me.Fi5, Me.MinFee, Me.MaxFee, Me.Description, Me.SName, Me.PtName, Me.GGName, Me.OrderPoint, Me.Tax, Me.DiscountAmount, Me.MtPercent, Me.Active, Me.LastFiKh, Me.LastFiFo, Me.ID, Me.Fi11, Me.Fi21, Me.Fi31, Me.Fi41, Me.Fi51, Me.PFi1, Me.PFi2, Me.PFi3, Me.PFi4, Me.PFi5})
        Me.dgv.GridColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(1171, 396)
        Me.dgv.TabIndex = 2
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.RadifNo.Width = 50
        '
        'Code
        '
        Me.Code.HeaderText = "کد کالا"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = True
        Me.Code.Width = 70
        '
        'SpecialCode
        '
        Me.SpecialCode.HeaderText = "کد ویژه"
        Me.SpecialCode.Name = "SpecialCode"
        Me.SpecialCode.ReadOnly = True
        '
        'Gname
        '
        Me.Gname.HeaderText = "نام کالا"
        Me.Gname.Name = "Gname"
        Me.Gname.ReadOnly = True
        Me.Gname.Width = 70
        '
        'Quantity
        '
        DataGridViewCellStyle15.Format = "###,0.##"
        Me.Quantity.DefaultCellStyle = DataGridViewCellStyle15
        Me.Quantity.HeaderText = "موجودی"
        Me.Quantity.Name = "Quantity"
        Me.Quantity.ReadOnly = True
        '
        'WTedad
        '
        Me.WTedad.HeaderText = "موجودی - نوع"
        Me.WTedad.Name = "WTedad"
        Me.WTedad.ReadOnly = True
        '
        'Rial
        '
        Me.Rial.HeaderText = "ارزش ریالی"
        Me.Rial.Name = "Rial"
        Me.Rial.ReadOnly = True
        '
        'ExpireWarn
        '
        Me.ExpireWarn.HeaderText = "مهلت مصرف"
        Me.ExpireWarn.Name = "ExpireWarn"
        Me.ExpireWarn.ReadOnly = True
        '
        'RUnit
        '
        Me.RUnit.HeaderText = "واحد جزئی"
        Me.RUnit.Name = "RUnit"
        Me.RUnit.ReadOnly = True
        '
        'WUnit
        '
        Me.WUnit.HeaderText = "واحد عمده"
        Me.WUnit.Name = "WUnit"
        Me.WUnit.ReadOnly = True
        '
        'Ratio
        '
        Me.Ratio.HeaderText = "نسبت واحد"
        Me.Ratio.Name = "Ratio"
        Me.Ratio.ReadOnly = True
        '
        'Fi
        '
        Me.Fi.HeaderText = "فی خرید"
        Me.Fi.Name = "Fi"
        Me.Fi.ReadOnly = True
        '
        'Fi1
        '
        Me.Fi1.HeaderText = "فی فروش1"
        Me.Fi1.Name = "Fi1"
        Me.Fi1.ReadOnly = True
        Me.Fi1.Width = 120
        '
        'Fi2
        '
        Me.Fi2.HeaderText = "فی فروش2"
        Me.Fi2.Name = "Fi2"
        Me.Fi2.ReadOnly = True
        Me.Fi2.Width = 120
        '
        'Fi3
        '
        Me.Fi3.HeaderText = "فی فروش3"
        Me.Fi3.Name = "Fi3"
        Me.Fi3.ReadOnly = True
        Me.Fi3.Width = 120
        '
        'Fi4
        '
        Me.Fi4.HeaderText = "فی فروش4"
        Me.Fi4.Name = "Fi4"
        Me.Fi4.ReadOnly = True
        '
        'Fi5
        '
        Me.Fi5.HeaderText = "فی فروش5"
        Me.Fi5.Name = "Fi5"
        Me.Fi5.ReadOnly = True
        '
        'MinFee
        '
        Me.MinFee.HeaderText = "حداقل قیمت"
        Me.MinFee.Name = "MinFee"
        Me.MinFee.ReadOnly = True
        '
        'MaxFee
        '
        Me.MaxFee.HeaderText = "حداکثر قیمت"
        Me.MaxFee.Name = "MaxFee"
        Me.MaxFee.ReadOnly = True
        '
        'Description
        '
        Me.Description.HeaderText = "توضیحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'SName
        '
        Me.SName.HeaderText = "نام انبار"
        Me.SName.Name = "SName"
        Me.SName.ReadOnly = True
        '
        'PtName
        '
        Me.PtName.HeaderText = "نام بخش"
        Me.PtName.Name = "PtName"
        Me.PtName.ReadOnly = True
        '
        'GGName
        '
        Me.GGName.HeaderText = "گروه كالا"
        Me.GGName.Name = "GGName"
        Me.GGName.ReadOnly = True
        '
        'OrderPoint
        '
        Me.OrderPoint.HeaderText = "نقطه سفارش"
        Me.OrderPoint.Name = "OrderPoint"
        Me.OrderPoint.ReadOnly = True
        Me.OrderPoint.Width = 120
        '
        'Tax
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.NullValue = "False"
        Me.Tax.DefaultCellStyle = DataGridViewCellStyle16
        Me.Tax.FalseValue = "0"
        Me.Tax.HeaderText = "مالیات"
        Me.Tax.Name = "Tax"
        Me.Tax.ReadOnly = True
        Me.Tax.TrueValue = "1"
        '
        'DiscountAmount
        '
        Me.DiscountAmount.HeaderText = "تخفیف"
        Me.DiscountAmount.Name = "DiscountAmount"
        Me.DiscountAmount.ReadOnly = True
        '
        'MtPercent
        '
        Me.MtPercent.HeaderText = "درصد بازاریابی"
        Me.MtPercent.Name = "MtPercent"
        Me.MtPercent.ReadOnly = True
        '
        'Active
        '
        Me.Active.HeaderText = "فعال"
        Me.Active.Name = "Active"
        Me.Active.ReadOnly = True
        Me.Active.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Active.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'LastFiKh
        '
        DataGridViewCellStyle17.Format = "###,0.####"
        Me.LastFiKh.DefaultCellStyle = DataGridViewCellStyle17
        Me.LastFiKh.HeaderText = "آخرین قیمت خرید"
        Me.LastFiKh.Name = "LastFiKh"
        Me.LastFiKh.ReadOnly = True
        '
        'LastFiFo
        '
        DataGridViewCellStyle18.Format = "###,0.####"
        Me.LastFiFo.DefaultCellStyle = DataGridViewCellStyle18
        Me.LastFiFo.HeaderText = "آخرین قیمت فروش"
        Me.LastFiFo.Name = "LastFiFo"
        Me.LastFiFo.ReadOnly = True
        '
        'ID
        '
        Me.ID.HeaderText = "سریال"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Fi11
        '
        Me.Fi11.HeaderText = "Column1"
        Me.Fi11.Name = "Fi11"
        Me.Fi11.ReadOnly = True
        Me.Fi11.Visible = False
        '
        'Fi21
        '
        Me.Fi21.HeaderText = "Column1"
        Me.Fi21.Name = "Fi21"
        Me.Fi21.ReadOnly = True
        Me.Fi21.Visible = False
        '
        'Fi31
        '
        Me.Fi31.HeaderText = "Column1"
        Me.Fi31.Name = "Fi31"
        Me.Fi31.ReadOnly = True
        Me.Fi31.Visible = False
        '
        'Fi41
        '
        Me.Fi41.HeaderText = "Column1"
        Me.Fi41.Name = "Fi41"
        Me.Fi41.ReadOnly = True
        Me.Fi41.Visible = False
        '
        'Fi51
        '
        Me.Fi51.HeaderText = "Column1"
        Me.Fi51.Name = "Fi51"
        Me.Fi51.ReadOnly = True
        Me.Fi51.Visible = False
        '
        'PFi1
        '
        Me.PFi1.FalseValue = "0"
        Me.PFi1.HeaderText = "Column1"
        Me.PFi1.Name = "PFi1"
        Me.PFi1.ReadOnly = True
        Me.PFi1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PFi1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PFi1.TrueValue = "1"
        Me.PFi1.Visible = False
        '
        'PFi2
        '
        Me.PFi2.FalseValue = "0"
        Me.PFi2.HeaderText = "Column1"
        Me.PFi2.Name = "PFi2"
        Me.PFi2.ReadOnly = True
        Me.PFi2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PFi2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PFi2.TrueValue = "1"
        Me.PFi2.Visible = False
        '
        'PFi3
        '
        Me.PFi3.FalseValue = "0"
        Me.PFi3.HeaderText = "Column1"
        Me.PFi3.Name = "PFi3"
        Me.PFi3.ReadOnly = True
        Me.PFi3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PFi3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PFi3.TrueValue = "1"
        Me.PFi3.Visible = False
        '
        'PFi4
        '
        Me.PFi4.FalseValue = "0"
        Me.PFi4.HeaderText = "Column1"
        Me.PFi4.Name = "PFi4"
        Me.PFi4.ReadOnly = True
        Me.PFi4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PFi4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PFi4.TrueValue = "1"
        Me.PFi4.Visible = False
        '
        'PFi5
        '
        Me.PFi5.FalseValue = "0"
        Me.PFi5.HeaderText = "Column1"
        Me.PFi5.Name = "PFi5"
        Me.PFi5.ReadOnly = True
        Me.PFi5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PFi5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PFi5.TrueValue = "1"
        Me.PFi5.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnGroupUpdate)
        Me.pnlBottom.Controls.Add(Me.btnBarCode)
        Me.pnlBottom.Controls.Add(Me.btnGHistory)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnDelete)
        Me.pnlBottom.Controls.Add(Me.btnUpdate)
        Me.pnlBottom.Controls.Add(Me.btnInsert)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.Label1)
        Me.pnlBottom.Controls.Add(Me.txtRial)
        Me.pnlBottom.Controls.Add(Me.lblSumTedad)
        Me.pnlBottom.Controls.Add(Me.btnQuantity)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 423)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1171, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'btnGroupUpdate
        '
        Me.btnGroupUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGroupUpdate.Location = New System.Drawing.Point(732, 4)
        Me.btnGroupUpdate.Name = "btnGroupUpdate"
        Me.btnGroupUpdate.Size = New System.Drawing.Size(121, 23)
        Me.btnGroupUpdate.TabIndex = 4
        Me.btnGroupUpdate.Text = "تغییر گروهی فی کالا"
        Me.btnGroupUpdate.UseVisualStyleBackColor = True
        '
        'btnBarCode
        '
        Me.btnBarCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBarCode.Enabled = False
        Me.btnBarCode.Location = New System.Drawing.Point(650, 4)
        Me.btnBarCode.Name = "btnBarCode"
        Me.btnBarCode.Size = New System.Drawing.Size(76, 23)
        Me.btnBarCode.TabIndex = 5
        Me.btnBarCode.Text = "تعریف باركد"
        Me.btnBarCode.UseVisualStyleBackColor = True
        '
        'btnGHistory
        '
        Me.btnGHistory.Location = New System.Drawing.Point(423, 4)
        Me.btnGHistory.Name = "btnGHistory"
        Me.btnGHistory.Size = New System.Drawing.Size(14, 23)
        Me.btnGHistory.TabIndex = 6
        Me.btnGHistory.Text = "لیست موجودی"
        Me.btnGHistory.UseVisualStyleBackColor = True
        Me.btnGHistory.Visible = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(58, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.ForeColor = System.Drawing.Color.Red
        Me.btnDelete.Location = New System.Drawing.Point(932, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(74, 23)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "Delete حذف"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(1012, 4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(74, 23)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "F2  اصلاح"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsert.Location = New System.Drawing.Point(1092, 4)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(74, 23)
        Me.btnInsert.TabIndex = 0
        Me.btnInsert.Text = "Insert جدید"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'txtSum
        '
        Me.txtSum.BackColor = System.Drawing.SystemColors.Info
        Me.txtSum.ForeColor = System.Drawing.Color.Blue
        Me.txtSum.Location = New System.Drawing.Point(246, 6)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = True
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSum.Size = New System.Drawing.Size(114, 21)
        Me.txtSum.TabIndex = 8
        Me.txtSum.Text = "0"
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(182, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "ارزش ریالی"
        '
        'txtRial
        '
        Me.txtRial.BackColor = System.Drawing.SystemColors.Info
        Me.txtRial.ForeColor = System.Drawing.Color.Blue
        Me.txtRial.Location = New System.Drawing.Point(67, 6)
        Me.txtRial.Name = "txtRial"
        Me.txtRial.ReadOnly = True
        Me.txtRial.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRial.Size = New System.Drawing.Size(114, 21)
        Me.txtRial.TabIndex = 10
        Me.txtRial.Text = "0"
        Me.txtRial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSumTedad
        '
        Me.lblSumTedad.AutoSize = True
        Me.lblSumTedad.BackColor = System.Drawing.Color.Transparent
        Me.lblSumTedad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSumTedad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSumTedad.Location = New System.Drawing.Point(361, 9)
        Me.lblSumTedad.Name = "lblSumTedad"
        Me.lblSumTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSumTedad.Size = New System.Drawing.Size(61, 13)
        Me.lblSumTedad.TabIndex = 7
        Me.lblSumTedad.Text = "کل موجودی"
        '
        'btnQuantity
        '
        Me.btnQuantity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuantity.Location = New System.Drawing.Point(862, 4)
        Me.btnQuantity.Name = "btnQuantity"
        Me.btnQuantity.Size = New System.Drawing.Size(65, 23)
        Me.btnQuantity.TabIndex = 3
        Me.btnQuantity.Text = "موجودی"
        Me.btnQuantity.UseVisualStyleBackColor = True
        '
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.lbxGGroups)
        Me.gbxFilter.Controls.Add(Me.Label5)
        Me.gbxFilter.Controls.Add(Me.Label6)
        Me.gbxFilter.Controls.Add(Me.Label4)
        Me.gbxFilter.Controls.Add(Me.Label3)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.chkInActive)
        Me.gbxFilter.Controls.Add(Me.chkActive)
        Me.gbxFilter.Controls.Add(Me.Panel1)
        Me.gbxFilter.Controls.Add(Me.chkOS)
        Me.gbxFilter.Controls.Add(Me.chkWS)
        Me.gbxFilter.Controls.Add(Me.cboDescription)
        Me.gbxFilter.Controls.Add(Me.cboSName)
        Me.gbxFilter.Controls.Add(Me.cboPtName)
        Me.gbxFilter.Controls.Add(Me.cboGName)
        Me.gbxFilter.Controls.Add(Me.btnCancel)
        Me.gbxFilter.Controls.Add(Me.btnOK)
        Me.gbxFilter.Controls.Add(Me.txtDescription)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(308, 81)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(497, 267)
        Me.gbxFilter.TabIndex = 0
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "فيلتر"
        '
        'lbxGGroups
        '
        Me.lbxGGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbxGGroups.CheckOnClick = True
        Me.lbxGGroups.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lbxGGroups.FormattingEnabled = True
        Me.lbxGGroups.Location = New System.Drawing.Point(199, 205)
        Me.lbxGGroups.Name = "lbxGGroups"
        Me.lbxGGroups.Size = New System.Drawing.Size(221, 52)
        Me.lbxGGroups.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(189, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "انبار"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(426, 208)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "گروه"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(422, 181)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "بخش"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(406, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "توضیحات"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(413, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "نام کالا"
        '
        'chkInActive
        '
        Me.chkInActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkInActive.AutoSize = True
        Me.chkInActive.Checked = True
        Me.chkInActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkInActive.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkInActive.Location = New System.Drawing.Point(66, 207)
        Me.chkInActive.Name = "chkInActive"
        Me.chkInActive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkInActive.Size = New System.Drawing.Size(66, 17)
        Me.chkInActive.TabIndex = 16
        Me.chkInActive.Text = "غیر فعال"
        Me.chkInActive.UseVisualStyleBackColor = True
        '
        'chkActive
        '
        Me.chkActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkActive.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkActive.Location = New System.Drawing.Point(135, 207)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkActive.Size = New System.Drawing.Size(47, 17)
        Me.chkActive.TabIndex = 15
        Me.chkActive.Text = "فعال"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.mskIDate)
        Me.Panel1.Controls.Add(Me.chkZero)
        Me.Panel1.Controls.Add(Me.chkOrderPoint)
        Me.Panel1.Controls.Add(Me.chkTemp)
        Me.Panel1.Controls.Add(Me.chkRial)
        Me.Panel1.Controls.Add(Me.chkQuantity)
        Me.Panel1.Location = New System.Drawing.Point(6, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(485, 77)
        Me.Panel1.TabIndex = 0
        '
        'mskIDate
        '
        Me.mskIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Teal
        Me.mskIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskIDate.Day = 26
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.Location = New System.Drawing.Point(7, 6)
        Me.mskIDate.Month = 2
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.PersianDate = "1399/02/26"
        Me.mskIDate.SelectedDate = "1399/02/26"
        Me.mskIDate.ShowLongDateString = True
        Me.mskIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskIDate.TabIndex = 2
        Me.mskIDate.Year = 1399
        '
        'chkZero
        '
        Me.chkZero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkZero.Checked = True
        Me.chkZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkZero.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZero.Location = New System.Drawing.Point(148, 33)
        Me.chkZero.Name = "chkZero"
        Me.chkZero.Size = New System.Drawing.Size(171, 18)
        Me.chkZero.TabIndex = 4
        Me.chkZero.Text = "مشاهده کالاهای بدون موجودی"
        Me.chkZero.UseVisualStyleBackColor = True
        '
        'chkOrderPoint
        '
        Me.chkOrderPoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOrderPoint.AutoSize = True
        Me.chkOrderPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkOrderPoint.ForeColor = System.Drawing.SystemColors.InfoText
        Me.chkOrderPoint.Location = New System.Drawing.Point(166, 55)
        Me.chkOrderPoint.Name = "chkOrderPoint"
        Me.chkOrderPoint.Size = New System.Drawing.Size(309, 17)
        Me.chkOrderPoint.TabIndex = 5
        Me.chkOrderPoint.Text = "لیست کالاهایی که موجودی آنها به نقطه سفارش رسیده است"
        Me.chkOrderPoint.UseVisualStyleBackColor = True
        '
        'chkTemp
        '
        Me.chkTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTemp.AutoSize = True
        Me.chkTemp.Checked = True
        Me.chkTemp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTemp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkTemp.ForeColor = System.Drawing.Color.Black
        Me.chkTemp.Location = New System.Drawing.Point(320, 33)
        Me.chkTemp.Name = "chkTemp"
        Me.chkTemp.Size = New System.Drawing.Size(155, 17)
        Me.chkTemp.TabIndex = 3
        Me.chkTemp.Text = "با احتساب فاكتور هاي موقت"
        Me.chkTemp.UseVisualStyleBackColor = True
        '
        'chkRial
        '
        Me.chkRial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRial.AutoSize = True
        Me.chkRial.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkRial.ForeColor = System.Drawing.Color.Black
        Me.chkRial.Location = New System.Drawing.Point(230, 6)
        Me.chkRial.Name = "chkRial"
        Me.chkRial.Size = New System.Drawing.Size(117, 17)
        Me.chkRial.TabIndex = 1
        Me.chkRial.Text = "محاسبه ارزش ريالی"
        Me.chkRial.UseVisualStyleBackColor = True
        '
        'chkQuantity
        '
        Me.chkQuantity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkQuantity.AutoSize = True
        Me.chkQuantity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkQuantity.ForeColor = System.Drawing.Color.Black
        Me.chkQuantity.Location = New System.Drawing.Point(354, 6)
        Me.chkQuantity.Name = "chkQuantity"
        Me.chkQuantity.Size = New System.Drawing.Size(121, 17)
        Me.chkQuantity.TabIndex = 0
        Me.chkQuantity.Text = "محاسبه آخرین قیمت"
        Me.chkQuantity.UseVisualStyleBackColor = True
        '
        'chkOS
        '
        Me.chkOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOS.AutoSize = True
        Me.chkOS.Checked = True
        Me.chkOS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOS.Location = New System.Drawing.Point(144, 104)
        Me.chkOS.Name = "chkOS"
        Me.chkOS.Size = New System.Drawing.Size(117, 17)
        Me.chkOS.TabIndex = 2
        Me.chkOS.Text = "خدمات ليست شوند"
        Me.chkOS.UseVisualStyleBackColor = True
        '
        'chkWS
        '
        Me.chkWS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkWS.AutoSize = True
        Me.chkWS.Checked = True
        Me.chkWS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkWS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkWS.Location = New System.Drawing.Point(290, 104)
        Me.chkWS.Name = "chkWS"
        Me.chkWS.Size = New System.Drawing.Size(112, 17)
        Me.chkWS.TabIndex = 1
        Me.chkWS.Text = "كالاها ليست شوند"
        Me.chkWS.UseVisualStyleBackColor = True
        '
        'cboDescription
        '
        Me.cboDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboDescription.FormattingEnabled = True
        Me.cboDescription.Items.AddRange(New Object() {"مشابه", "نامشابه"})
        Me.cboDescription.Location = New System.Drawing.Point(332, 150)
        Me.cboDescription.Name = "cboDescription"
        Me.cboDescription.Size = New System.Drawing.Size(70, 21)
        Me.cboDescription.TabIndex = 5
        '
        'cboSName
        '
        Me.cboSName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboSName.FormattingEnabled = True
        Me.cboSName.Location = New System.Drawing.Point(46, 178)
        Me.cboSName.Name = "cboSName"
        Me.cboSName.Size = New System.Drawing.Size(136, 21)
        Me.cboSName.TabIndex = 12
        '
        'cboPtName
        '
        Me.cboPtName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPtName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPtName.FormattingEnabled = True
        Me.cboPtName.Location = New System.Drawing.Point(252, 178)
        Me.cboPtName.Name = "cboPtName"
        Me.cboPtName.Size = New System.Drawing.Size(167, 21)
        Me.cboPtName.TabIndex = 10
        '
        'cboGName
        '
        Me.cboGName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGName.FormattingEnabled = True
        Me.cboGName.Location = New System.Drawing.Point(46, 123)
        Me.cboGName.Name = "cboGName"
        Me.cboGName.Size = New System.Drawing.Size(356, 21)
        Me.cboGName.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(12, 239)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(66, 23)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(84, 239)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(66, 23)
        Me.btnOK.TabIndex = 18
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDescription.ForeColor = System.Drawing.Color.Black
        Me.txtDescription.Location = New System.Drawing.Point(46, 150)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(280, 21)
        Me.txtDescription.TabIndex = 8
        '
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch, Me.ToolStripSeparator3, Me.btnImport})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(1171, 25)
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
        Me.mnuAllRows.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuAllRows.ShowShortcutKeys = False
        Me.mnuAllRows.Size = New System.Drawing.Size(161, 22)
        Me.mnuAllRows.Text = "تمام ردیف ها"
        '
        'mnuSelectedRows
        '
        Me.mnuSelectedRows.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSelectedRows.Name = "mnuSelectedRows"
        Me.mnuSelectedRows.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuSelectedRows.ShowShortcutKeys = False
        Me.mnuSelectedRows.Size = New System.Drawing.Size(161, 22)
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnImport
        '
        Me.btnImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImport.Image = My.Resources.Resources.import
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(23, 22)
        Me.btnImport.Text = "ToolStripButton1"
        '
        'frmGood
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1171, 457)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1000, 39)
        Me.Name = "frmGood"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "کالا"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
