<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBill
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.lblAverage = New System.Windows.Forms.Label()
        Me.txtAverage = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.pnlProp5 = New System.Windows.Forms.Panel()
        Me.chkProp5 = New System.Windows.Forms.CheckBox()
        Me.cboProp5 = New System.Windows.Forms.ComboBox()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.pnlProp2 = New System.Windows.Forms.Panel()
        Me.chkProp2 = New System.Windows.Forms.CheckBox()
        Me.cboProp2 = New System.Windows.Forms.ComboBox()
        Me.pnlProp1 = New System.Windows.Forms.Panel()
        Me.chkProp1 = New System.Windows.Forms.CheckBox()
        Me.cboProp1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlProp3 = New System.Windows.Forms.Panel()
        Me.chkProp3 = New System.Windows.Forms.CheckBox()
        Me.cboProp3 = New System.Windows.Forms.ComboBox()
        Me.pnlProp4 = New System.Windows.Forms.Panel()
        Me.chkProp4 = New System.Windows.Forms.CheckBox()
        Me.cboProp4 = New System.Windows.Forms.ComboBox()
        Me.pnlProp6 = New System.Windows.Forms.Panel()
        Me.chkProp6 = New System.Windows.Forms.CheckBox()
        Me.cboProp6 = New System.Windows.Forms.ComboBox()
        Me.cboGGName = New System.Windows.Forms.ComboBox()
        Me.chkGGName = New System.Windows.Forms.CheckBox()
        Me.pnlSBottom = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtGID = New System.Windows.Forms.TextBox()
        Me.cboGName = New System.Windows.Forms.ComboBox()
        Me.chkGName = New System.Windows.Forms.CheckBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tedad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tls.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        Me.pnlProp5.SuspendLayout()
        Me.pnlProp2.SuspendLayout()
        Me.pnlProp1.SuspendLayout()
        Me.pnlProp3.SuspendLayout()
        Me.pnlProp4.SuspendLayout()
        Me.pnlProp6.SuspendLayout()
        Me.pnlSBottom.SuspendLayout()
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
        Me.tls.Size = New System.Drawing.Size(686, 25)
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
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.lblAverage)
        Me.pnlBottom.Controls.Add(Me.txtAverage)
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.txtTotal)
        Me.pnlBottom.Controls.Add(Me.lblSum)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 331)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(686, 34)
        Me.pnlBottom.TabIndex = 3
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
        Me.lblAverage.Visible = False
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
        Me.txtAverage.Visible = False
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
        Me.Label3.Visible = False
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
        Me.txtTotal.Visible = False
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
        Me.lblSum.Visible = False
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
        Me.txtSum.Visible = False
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
        Me.gbxFilter.Controls.Add(Me.mskFDate)
        Me.gbxFilter.Controls.Add(Me.cboPName)
        Me.gbxFilter.Controls.Add(Me.pnlProp5)
        Me.gbxFilter.Controls.Add(Me.lblIDate)
        Me.gbxFilter.Controls.Add(Me.pnlProp2)
        Me.gbxFilter.Controls.Add(Me.pnlProp1)
        Me.gbxFilter.Controls.Add(Me.Label4)
        Me.gbxFilter.Controls.Add(Me.pnlProp3)
        Me.gbxFilter.Controls.Add(Me.pnlProp4)
        Me.gbxFilter.Controls.Add(Me.pnlProp6)
        Me.gbxFilter.Controls.Add(Me.cboGGName)
        Me.gbxFilter.Controls.Add(Me.chkGGName)
        Me.gbxFilter.Controls.Add(Me.pnlSBottom)
        Me.gbxFilter.Controls.Add(Me.cboGName)
        Me.gbxFilter.Controls.Add(Me.chkGName)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(89, 77)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(535, 207)
        Me.gbxFilter.TabIndex = 0
        Me.gbxFilter.TabStop = False
        Me.gbxFilter.Text = "فيلتر"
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
        Me.mskFDate.Location = New System.Drawing.Point(270, 18)
        Me.mskFDate.Month = 2
        Me.mskFDate.Name = "mskFDate"
        Me.mskFDate.PersianDate = "1399/02/26"
        Me.mskFDate.SelectedDate = "1399/02/26"
        Me.mskFDate.ShowLongDateString = True
        Me.mskFDate.Size = New System.Drawing.Size(217, 21)
        Me.mskFDate.TabIndex = 1
        Me.mskFDate.Year = 1399
        '
        'cboPName
        '
        Me.cboPName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(14, 18)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.Size = New System.Drawing.Size(185, 21)
        Me.cboPName.TabIndex = 3
        '
        'pnlProp5
        '
        Me.pnlProp5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp5.Controls.Add(Me.chkProp5)
        Me.pnlProp5.Controls.Add(Me.cboProp5)
        Me.pnlProp5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp5.Location = New System.Drawing.Point(269, 139)
        Me.pnlProp5.Name = "pnlProp5"
        Me.pnlProp5.Size = New System.Drawing.Size(260, 32)
        Me.pnlProp5.TabIndex = 12
        Me.pnlProp5.Visible = False
        '
        'chkProp5
        '
        Me.chkProp5.AutoSize = True
        Me.chkProp5.Location = New System.Drawing.Point(184, 8)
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
        Me.cboProp5.Location = New System.Drawing.Point(1, 5)
        Me.cboProp5.Name = "cboProp5"
        Me.cboProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp5.Size = New System.Drawing.Size(177, 21)
        Me.cboProp5.TabIndex = 1
        '
        'lblIDate
        '
        Me.lblIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIDate.AutoSize = True
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.ForeColor = System.Drawing.Color.Black
        Me.lblIDate.Location = New System.Drawing.Point(493, 22)
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Size = New System.Drawing.Size(28, 13)
        Me.lblIDate.TabIndex = 0
        Me.lblIDate.Text = "تاريخ"
        '
        'pnlProp2
        '
        Me.pnlProp2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp2.Controls.Add(Me.chkProp2)
        Me.pnlProp2.Controls.Add(Me.cboProp2)
        Me.pnlProp2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp2.Location = New System.Drawing.Point(6, 75)
        Me.pnlProp2.Name = "pnlProp2"
        Me.pnlProp2.Size = New System.Drawing.Size(263, 32)
        Me.pnlProp2.TabIndex = 9
        Me.pnlProp2.Visible = False
        '
        'chkProp2
        '
        Me.chkProp2.AutoSize = True
        Me.chkProp2.Location = New System.Drawing.Point(187, 8)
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
        Me.cboProp2.Location = New System.Drawing.Point(8, 5)
        Me.cboProp2.Name = "cboProp2"
        Me.cboProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp2.Size = New System.Drawing.Size(173, 21)
        Me.cboProp2.TabIndex = 1
        '
        'pnlProp1
        '
        Me.pnlProp1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp1.Controls.Add(Me.chkProp1)
        Me.pnlProp1.Controls.Add(Me.cboProp1)
        Me.pnlProp1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp1.Location = New System.Drawing.Point(269, 75)
        Me.pnlProp1.Name = "pnlProp1"
        Me.pnlProp1.Size = New System.Drawing.Size(260, 32)
        Me.pnlProp1.TabIndex = 8
        Me.pnlProp1.Visible = False
        '
        'chkProp1
        '
        Me.chkProp1.AutoSize = True
        Me.chkProp1.Location = New System.Drawing.Point(184, 7)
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
        Me.cboProp1.Location = New System.Drawing.Point(1, 5)
        Me.cboProp1.Name = "cboProp1"
        Me.cboProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp1.Size = New System.Drawing.Size(177, 21)
        Me.cboProp1.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(217, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "شخص"
        '
        'pnlProp3
        '
        Me.pnlProp3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp3.Controls.Add(Me.chkProp3)
        Me.pnlProp3.Controls.Add(Me.cboProp3)
        Me.pnlProp3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp3.Location = New System.Drawing.Point(269, 107)
        Me.pnlProp3.Name = "pnlProp3"
        Me.pnlProp3.Size = New System.Drawing.Size(260, 32)
        Me.pnlProp3.TabIndex = 10
        Me.pnlProp3.Visible = False
        '
        'chkProp3
        '
        Me.chkProp3.AutoSize = True
        Me.chkProp3.Location = New System.Drawing.Point(184, 8)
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
        Me.cboProp3.Location = New System.Drawing.Point(1, 5)
        Me.cboProp3.Name = "cboProp3"
        Me.cboProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp3.Size = New System.Drawing.Size(177, 21)
        Me.cboProp3.TabIndex = 1
        '
        'pnlProp4
        '
        Me.pnlProp4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp4.Controls.Add(Me.chkProp4)
        Me.pnlProp4.Controls.Add(Me.cboProp4)
        Me.pnlProp4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp4.Location = New System.Drawing.Point(6, 107)
        Me.pnlProp4.Name = "pnlProp4"
        Me.pnlProp4.Size = New System.Drawing.Size(263, 32)
        Me.pnlProp4.TabIndex = 11
        Me.pnlProp4.Visible = False
        '
        'chkProp4
        '
        Me.chkProp4.AutoSize = True
        Me.chkProp4.Location = New System.Drawing.Point(187, 8)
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
        Me.cboProp4.Location = New System.Drawing.Point(8, 5)
        Me.cboProp4.Name = "cboProp4"
        Me.cboProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp4.Size = New System.Drawing.Size(173, 21)
        Me.cboProp4.TabIndex = 1
        '
        'pnlProp6
        '
        Me.pnlProp6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlProp6.Controls.Add(Me.chkProp6)
        Me.pnlProp6.Controls.Add(Me.cboProp6)
        Me.pnlProp6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.pnlProp6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnlProp6.Location = New System.Drawing.Point(6, 139)
        Me.pnlProp6.Name = "pnlProp6"
        Me.pnlProp6.Size = New System.Drawing.Size(263, 32)
        Me.pnlProp6.TabIndex = 13
        Me.pnlProp6.Visible = False
        '
        'chkProp6
        '
        Me.chkProp6.AutoSize = True
        Me.chkProp6.Location = New System.Drawing.Point(187, 8)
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
        Me.cboProp6.Location = New System.Drawing.Point(8, 5)
        Me.cboProp6.Name = "cboProp6"
        Me.cboProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp6.Size = New System.Drawing.Size(173, 21)
        Me.cboProp6.TabIndex = 1
        '
        'cboGGName
        '
        Me.cboGGName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGGName.Enabled = False
        Me.cboGGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGGName.FormattingEnabled = True
        Me.cboGGName.Location = New System.Drawing.Point(14, 47)
        Me.cboGGName.Name = "cboGGName"
        Me.cboGGName.Size = New System.Drawing.Size(185, 21)
        Me.cboGGName.TabIndex = 7
        '
        'chkGGName
        '
        Me.chkGGName.AutoSize = True
        Me.chkGGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkGGName.ForeColor = System.Drawing.Color.Black
        Me.chkGGName.Location = New System.Drawing.Point(217, 49)
        Me.chkGGName.Name = "chkGGName"
        Me.chkGGName.Size = New System.Drawing.Size(46, 17)
        Me.chkGGName.TabIndex = 6
        Me.chkGGName.Text = "گروه"
        Me.chkGGName.UseVisualStyleBackColor = True
        '
        'pnlSBottom
        '
        Me.pnlSBottom.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlSBottom.Controls.Add(Me.btnOK)
        Me.pnlSBottom.Controls.Add(Me.btnCancel)
        Me.pnlSBottom.Controls.Add(Me.txtGID)
        Me.pnlSBottom.Location = New System.Drawing.Point(6, 174)
        Me.pnlSBottom.Name = "pnlSBottom"
        Me.pnlSBottom.Size = New System.Drawing.Size(523, 30)
        Me.pnlSBottom.TabIndex = 14
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(69, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(55, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(8, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(55, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtGID
        '
        Me.txtGID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGID.Location = New System.Drawing.Point(421, 5)
        Me.txtGID.Name = "txtGID"
        Me.txtGID.Size = New System.Drawing.Size(60, 21)
        Me.txtGID.TabIndex = 2
        Me.txtGID.Visible = False
        '
        'cboGName
        '
        Me.cboGName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGName.Enabled = False
        Me.cboGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboGName.FormattingEnabled = True
        Me.cboGName.Location = New System.Drawing.Point(270, 47)
        Me.cboGName.Name = "cboGName"
        Me.cboGName.Size = New System.Drawing.Size(217, 21)
        Me.cboGName.TabIndex = 5
        '
        'chkGName
        '
        Me.chkGName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkGName.AutoSize = True
        Me.chkGName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkGName.ForeColor = System.Drawing.Color.Black
        Me.chkGName.Location = New System.Drawing.Point(489, 49)
        Me.chkGName.Name = "chkGName"
        Me.chkGName.Size = New System.Drawing.Size(41, 17)
        Me.chkGName.TabIndex = 4
        Me.chkGName.Text = "كالا"
        Me.chkGName.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Comment, Me.Tedad})
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(686, 304)
        Me.dgv.TabIndex = 2
        '
        'Comment
        '
        Me.Comment.HeaderText = "شرح"
        Me.Comment.Name = "Comment"
        Me.Comment.ReadOnly = True
        Me.Comment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Tedad
        '
        DataGridViewCellStyle6.Format = "###,0.####"
        Me.Tedad.DefaultCellStyle = DataGridViewCellStyle6
        Me.Tedad.HeaderText = "مبلغ / تعداد"
        Me.Tedad.Name = "Tedad"
        Me.Tedad.ReadOnly = True
        Me.Tedad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'frmBill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(686, 365)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmBill"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "صورتحساب"
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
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
        Me.pnlSBottom.ResumeLayout(False)
        Me.pnlSBottom.PerformLayout()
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
    Friend WithEvents cboGName As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents chkGName As System.Windows.Forms.CheckBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAllRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectedRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlSBottom As System.Windows.Forms.Panel
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents cboGGName As System.Windows.Forms.ComboBox
    Friend WithEvents chkGGName As System.Windows.Forms.CheckBox
    Friend WithEvents txtGID As System.Windows.Forms.TextBox
    Friend WithEvents pnlProp5 As System.Windows.Forms.Panel
    Friend WithEvents chkProp5 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProp5 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp2 As System.Windows.Forms.Panel
    Friend WithEvents chkProp2 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProp2 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp1 As System.Windows.Forms.Panel
    Friend WithEvents chkProp1 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProp1 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp3 As System.Windows.Forms.Panel
    Friend WithEvents chkProp3 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProp3 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp4 As System.Windows.Forms.Panel
    Friend WithEvents chkProp4 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProp4 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlProp6 As System.Windows.Forms.Panel
    Friend WithEvents chkProp6 As System.Windows.Forms.CheckBox
    Friend WithEvents cboProp6 As System.Windows.Forms.ComboBox
    Friend WithEvents lblAverage As System.Windows.Forms.Label
    Friend WithEvents txtAverage As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Comment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tedad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
End Class
