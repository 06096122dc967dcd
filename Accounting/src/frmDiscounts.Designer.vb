<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscounts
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
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiscounts))
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.txtPercent = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTDoc = New System.Windows.Forms.TextBox()
        Me.txtFDoc = New System.Windows.Forms.TextBox()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.cboBabat = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkDoc = New System.Windows.Forms.CheckBox()
        Me.chkPName = New System.Windows.Forms.CheckBox()
        Me.chkBabat = New System.Windows.Forms.CheckBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amaliat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Percent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Babat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.pnlBottom.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tls.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.txtTotal)
        Me.pnlBottom.Controls.Add(Me.lblSum)
        Me.pnlBottom.Controls.Add(Me.txtPercent)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 345)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(814, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(392, 9)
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
        Me.txtTotal.Location = New System.Drawing.Point(249, 6)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(137, 21)
        Me.txtTotal.TabIndex = 3
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSum
        '
        Me.lblSum.AutoSize = True
        Me.lblSum.BackColor = System.Drawing.Color.Transparent
        Me.lblSum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSum.Location = New System.Drawing.Point(204, 9)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSum.Size = New System.Drawing.Size(35, 13)
        Me.lblSum.TabIndex = 0
        Me.lblSum.Text = "درصد:"
        '
        'txtPercent
        '
        Me.txtPercent.BackColor = System.Drawing.SystemColors.Info
        Me.txtPercent.ForeColor = System.Drawing.Color.Blue
        Me.txtPercent.Location = New System.Drawing.Point(88, 6)
        Me.txtPercent.Name = "txtPercent"
        Me.txtPercent.ReadOnly = True
        Me.txtPercent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPercent.Size = New System.Drawing.Size(114, 21)
        Me.txtPercent.TabIndex = 1
        Me.txtPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.lblIDate)
        Me.gbxFilter.Controls.Add(Me.mskTDate)
        Me.gbxFilter.Controls.Add(Me.mskFDate)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.Label8)
        Me.gbxFilter.Controls.Add(Me.txtTDoc)
        Me.gbxFilter.Controls.Add(Me.txtFDoc)
        Me.gbxFilter.Controls.Add(Me.cboPName)
        Me.gbxFilter.Controls.Add(Me.cboBabat)
        Me.gbxFilter.Controls.Add(Me.btnCancel)
        Me.gbxFilter.Controls.Add(Me.btnOK)
        Me.gbxFilter.Controls.Add(Me.Label5)
        Me.gbxFilter.Controls.Add(Me.Label4)
        Me.gbxFilter.Controls.Add(Me.chkDoc)
        Me.gbxFilter.Controls.Add(Me.chkPName)
        Me.gbxFilter.Controls.Add(Me.chkBabat)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(271, 73)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(324, 197)
        Me.gbxFilter.TabIndex = 0
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "فيلتر"
        '
        'lblIDate
        '
        Me.lblIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIDate.AutoSize = True
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.ForeColor = System.Drawing.Color.Black
        Me.lblIDate.Location = New System.Drawing.Point(272, 33)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Size = New System.Drawing.Size(32, 13)
        Me.lblIDate.TabIndex = 28
        Me.lblIDate.Text = "تاريخ:"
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
        Me.mskTDate.Location = New System.Drawing.Point(31, 42)
        Me.mskTDate.Month = 2
        Me.mskTDate.Name = "mskTDate"
        Me.mskTDate.PersianDate = "1399/02/26"
        Me.mskTDate.SelectedDate = "1399/02/26"
        Me.mskTDate.ShowLongDateString = True
        Me.mskTDate.Size = New System.Drawing.Size(217, 21)
        Me.mskTDate.TabIndex = 4
        Me.mskTDate.Year = 1399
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
        Me.mskFDate.Location = New System.Drawing.Point(31, 18)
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
        Me.Label2.Location = New System.Drawing.Point(252, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "تا"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(252, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "از"
        '
        'txtTDoc
        '
        Me.txtTDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTDoc.Location = New System.Drawing.Point(50, 75)
        Me.txtTDoc.Name = "txtTDoc"
        Me.txtTDoc.Size = New System.Drawing.Size(72, 21)
        Me.txtTDoc.TabIndex = 9
        '
        'txtFDoc
        '
        Me.txtFDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFDoc.Location = New System.Drawing.Point(147, 75)
        Me.txtFDoc.Name = "txtFDoc"
        Me.txtFDoc.Size = New System.Drawing.Size(72, 21)
        Me.txtFDoc.TabIndex = 7
        '
        'cboPName
        '
        Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPName.Enabled = False
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(31, 102)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.Size = New System.Drawing.Size(217, 21)
        Me.cboPName.TabIndex = 11
        '
        'cboBabat
        '
        Me.cboBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBabat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBabat.Enabled = False
        Me.cboBabat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboBabat.FormattingEnabled = True
        Me.cboBabat.Location = New System.Drawing.Point(31, 129)
        Me.cboBabat.Name = "cboBabat"
        Me.cboBabat.Size = New System.Drawing.Size(217, 21)
        Me.cboBabat.TabIndex = 13
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(79, 165)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(160, 165)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(128, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "تا"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(228, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "از"
        '
        'chkDoc
        '
        Me.chkDoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDoc.AutoSize = True
        Me.chkDoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkDoc.ForeColor = System.Drawing.Color.Black
        Me.chkDoc.Location = New System.Drawing.Point(264, 77)
        Me.chkDoc.Name = "chkDoc"
        Me.chkDoc.Size = New System.Drawing.Size(51, 17)
        Me.chkDoc.TabIndex = 5
        Me.chkDoc.Text = "سند:"
        Me.chkDoc.UseVisualStyleBackColor = True
        '
        'chkPName
        '
        Me.chkPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPName.AutoSize = True
        Me.chkPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPName.ForeColor = System.Drawing.Color.Black
        Me.chkPName.Location = New System.Drawing.Point(254, 104)
        Me.chkPName.Name = "chkPName"
        Me.chkPName.Size = New System.Drawing.Size(61, 17)
        Me.chkPName.TabIndex = 10
        Me.chkPName.Text = "شخص:"
        Me.chkPName.UseVisualStyleBackColor = True
        '
        'chkBabat
        '
        Me.chkBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBabat.AutoSize = True
        Me.chkBabat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBabat.ForeColor = System.Drawing.Color.Black
        Me.chkBabat.Location = New System.Drawing.Point(266, 131)
        Me.chkBabat.Name = "chkBabat"
        Me.chkBabat.Size = New System.Drawing.Size(49, 17)
        Me.chkBabat.TabIndex = 12
        Me.chkBabat.Text = "بابت:"
        Me.chkBabat.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle28
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Amaliat, Me.SanadID, Me.IDate, Me.Amount, Me.Percent, Me.PName, Me.Babat, Me.Description, Me.ID})
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle29
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(814, 320)
        Me.dgv.TabIndex = 2
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Amaliat
        '
        Me.Amaliat.HeaderText = "عملیات"
        Me.Amaliat.Name = "Amaliat"
        Me.Amaliat.ReadOnly = True
        '
        'SanadID
        '
        Me.SanadID.HeaderText = "سند"
        Me.SanadID.Name = "SanadID"
        Me.SanadID.ReadOnly = True
        '
        'IDate
        '
        Me.IDate.HeaderText = "تاریخ"
        Me.IDate.Name = "IDate"
        Me.IDate.ReadOnly = True
        '
        'Amount
        '
        DataGridViewCellStyle33.Format = "###,0.####"
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle33
        Me.Amount.HeaderText = "مبلغ"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        '
        'Percent
        '
        Me.Percent.HeaderText = "درصد"
        Me.Percent.Name = "Percent"
        Me.Percent.ReadOnly = True
        '
        'PName
        '
        Me.PName.HeaderText = "نام شخص"
        Me.PName.Name = "PName"
        Me.PName.ReadOnly = True
        '
        'Babat
        '
        Me.Babat.HeaderText = "بابت"
        Me.Babat.Name = "Babat"
        Me.Babat.ReadOnly = True
        '
        'Description
        '
        Me.Description.HeaderText = "توضيحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'ID
        '
        Me.ID.HeaderText = "سريال"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(814, 25)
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
        Me.mnuAllRows.Name = "mnuAllRows"
        Me.mnuAllRows.Size = New System.Drawing.Size(172, 22)
        Me.mnuAllRows.Text = "تمام ردیف ها"
        '
        'mnuSelectedRows
        '
        Me.mnuSelectedRows.Name = "mnuSelectedRows"
        Me.mnuSelectedRows.Size = New System.Drawing.Size(172, 22)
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
        'frmDiscounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(814, 379)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.tls)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmDiscounts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "تخفيف ها"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlBottom As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents txtTotal As TextBox
    Friend WithEvents lblSum As Label
    Friend WithEvents txtPercent As TextBox
    Friend WithEvents btnClose As Button
    Friend WithEvents gbxFilter As GroupBox
    Friend WithEvents cboPName As ComboBox
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents chkDoc As CheckBox
    Friend WithEvents chkPName As CheckBox
    Friend WithEvents dgv As DataGridView
    Friend WithEvents tls As ToolStrip
    Friend WithEvents btnRefresh As ToolStripButton
    Friend WithEvents btnFilter As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btnSearch As ToolStripButton
    Friend WithEvents cboBabat As ComboBox
    Friend WithEvents chkBabat As CheckBox
    Friend WithEvents btnPrint As ToolStripDropDownButton
    Friend WithEvents mnuAllRows As ToolStripMenuItem
    Friend WithEvents mnuSelectedRows As ToolStripMenuItem
    Friend WithEvents txtTDoc As TextBox
    Friend WithEvents txtFDoc As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents RadifNo As DataGridViewTextBoxColumn
    Friend WithEvents Amaliat As DataGridViewTextBoxColumn
    Friend WithEvents SanadID As DataGridViewTextBoxColumn
    Friend WithEvents IDate As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents Percent As DataGridViewTextBoxColumn
    Friend WithEvents PName As DataGridViewTextBoxColumn
    Friend WithEvents Babat As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents mskTDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblIDate As Label
End Class
