Imports ZalleNix.Utility.Controls

Partial Class frmDocInsert
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CHID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BHID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountOwner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.State = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RCID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ORCID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OriginalChequeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DcID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PtID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CrID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HTID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FTID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RState = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnBedBes = New System.Windows.Forms.Button()
        Me.btnRemoveRow = New System.Windows.Forms.Button()
        Me.chkPrint = New System.Windows.Forms.CheckBox()
        Me.chkSelectedRows = New System.Windows.Forms.CheckBox()
        Me.btnUpdateRow = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.cboBabat = New System.Windows.Forms.ComboBox()
        Me.txtSanadID = New System.Windows.Forms.TextBox()
        Me.mnuSndInsert = New System.Windows.Forms.MenuStrip()
        Me.mnuAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCHInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPCheque = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBHOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBHOutOld = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBHReturned = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBHIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRCheque = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRCInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRasGiri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRCOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRCOutReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCredit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDiscount = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMore = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFrInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtMandeh = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblMandeh = New System.Windows.Forms.Label()
        Me.txtOSanadID = New System.Windows.Forms.TextBox()
        Me.txtTax = New System.Windows.Forms.TextBox()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.mnuSndInsert.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 25
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Bed, Me.Bes, Me.Amount, Me.PType, Me.PID, Me.PName, Me.CID, Me.CHID, Me.SerialNo, Me.RDate, Me.BID, Me.BHID, Me.BName, Me.AccountNo, Me.AccountOwner, Me.State, Me.RCID, Me.ORCID, Me.OriginalChequeID, Me.DcID, Me.PtID, Me.CrID, Me.Comment, Me.HTID, Me.HID, Me.FTID, Me.FrID, Me.MID, Me.Description, Me.RState})
        Me.dgv.Location = New System.Drawing.Point(7, 114)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(613, 152)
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
        'Bed
        '
        DataGridViewCellStyle5.Format = "###,0.##"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Bed.DefaultCellStyle = DataGridViewCellStyle5
        Me.Bed.HeaderText = "بدهکار"
        Me.Bed.Name = "Bed"
        Me.Bed.ReadOnly = True
        '
        'Bes
        '
        DataGridViewCellStyle6.Format = "###,0.##"
        Me.Bes.DefaultCellStyle = DataGridViewCellStyle6
        Me.Bes.HeaderText = "بستانکار"
        Me.Bes.Name = "Bes"
        Me.Bes.ReadOnly = True
        '
        'Amount
        '
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        Me.Amount.Visible = False
        '
        'PType
        '
        Me.PType.HeaderText = "به صورت"
        Me.PType.Name = "PType"
        Me.PType.ReadOnly = True
        Me.PType.Width = 120
        '
        'PID
        '
        Me.PID.HeaderText = "PID"
        Me.PID.Name = "PID"
        Me.PID.ReadOnly = True
        Me.PID.Visible = False
        '
        'PName
        '
        Me.PName.HeaderText = "PName"
        Me.PName.Name = "PName"
        Me.PName.ReadOnly = True
        Me.PName.Visible = False
        '
        'CID
        '
        Me.CID.HeaderText = "CID"
        Me.CID.Name = "CID"
        Me.CID.ReadOnly = True
        Me.CID.Visible = False
        '
        'CHID
        '
        Me.CHID.HeaderText = "CHID"
        Me.CHID.Name = "CHID"
        Me.CHID.ReadOnly = True
        Me.CHID.Visible = False
        '
        'SerialNo
        '
        Me.SerialNo.HeaderText = "سريال"
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.ReadOnly = True
        '
        'RDate
        '
        Me.RDate.HeaderText = "RDate"
        Me.RDate.Name = "RDate"
        Me.RDate.ReadOnly = True
        Me.RDate.Visible = False
        '
        'BID
        '
        Me.BID.HeaderText = "BID"
        Me.BID.Name = "BID"
        Me.BID.ReadOnly = True
        Me.BID.Visible = False
        '
        'BHID
        '
        Me.BHID.HeaderText = "BHID"
        Me.BHID.Name = "BHID"
        Me.BHID.ReadOnly = True
        Me.BHID.Visible = False
        '
        'BName
        '
        Me.BName.HeaderText = "BName"
        Me.BName.Name = "BName"
        Me.BName.ReadOnly = True
        Me.BName.Visible = False
        '
        'AccountNo
        '
        Me.AccountNo.HeaderText = "AccountNo"
        Me.AccountNo.Name = "AccountNo"
        Me.AccountNo.ReadOnly = True
        Me.AccountNo.Visible = False
        '
        'AccountOwner
        '
        Me.AccountOwner.HeaderText = "AccountOwner"
        Me.AccountOwner.Name = "AccountOwner"
        Me.AccountOwner.ReadOnly = True
        Me.AccountOwner.Visible = False
        '
        'State
        '
        Me.State.HeaderText = "State"
        Me.State.Name = "State"
        Me.State.ReadOnly = True
        Me.State.Visible = False
        '
        'RCID
        '
        Me.RCID.HeaderText = "RCID"
        Me.RCID.Name = "RCID"
        Me.RCID.ReadOnly = True
        Me.RCID.Visible = False
        '
        'ORCID
        '
        Me.ORCID.HeaderText = "ORCID"
        Me.ORCID.Name = "ORCID"
        Me.ORCID.ReadOnly = True
        Me.ORCID.Visible = False
        '
        'OriginalChequeID
        '
        Me.OriginalChequeID.HeaderText = "OriginalChequeID"
        Me.OriginalChequeID.Name = "OriginalChequeID"
        Me.OriginalChequeID.ReadOnly = True
        Me.OriginalChequeID.Visible = False
        '
        'DcID
        '
        Me.DcID.HeaderText = "DcID"
        Me.DcID.Name = "DcID"
        Me.DcID.ReadOnly = True
        Me.DcID.Visible = False
        '
        'PtID
        '
        Me.PtID.HeaderText = "PtID"
        Me.PtID.Name = "PtID"
        Me.PtID.ReadOnly = True
        Me.PtID.Visible = False
        '
        'CrID
        '
        Me.CrID.HeaderText = "CrID"
        Me.CrID.Name = "CrID"
        Me.CrID.ReadOnly = True
        Me.CrID.Visible = False
        '
        'Comment
        '
        Me.Comment.HeaderText = "Comment"
        Me.Comment.Name = "Comment"
        Me.Comment.ReadOnly = True
        Me.Comment.Visible = False
        '
        'HTID
        '
        Me.HTID.HeaderText = "HTID"
        Me.HTID.Name = "HTID"
        Me.HTID.ReadOnly = True
        Me.HTID.Visible = False
        '
        'HID
        '
        Me.HID.HeaderText = "HID"
        Me.HID.Name = "HID"
        Me.HID.ReadOnly = True
        Me.HID.Visible = False
        '
        'FTID
        '
        Me.FTID.HeaderText = "FTID"
        Me.FTID.Name = "FTID"
        Me.FTID.ReadOnly = True
        Me.FTID.Visible = False
        '
        'FrID
        '
        Me.FrID.HeaderText = "FrID"
        Me.FrID.Name = "FrID"
        Me.FrID.ReadOnly = True
        Me.FrID.Visible = False
        '
        'MID
        '
        Me.MID.HeaderText = "MID"
        Me.MID.Name = "MID"
        Me.MID.ReadOnly = True
        Me.MID.Visible = False
        '
        'Description
        '
        Me.Description.HeaderText = "توضیحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.Width = 140
        '
        'RState
        '
        Me.RState.HeaderText = "RState"
        Me.RState.Name = "RState"
        Me.RState.ReadOnly = True
        Me.RState.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RState.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RState.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnBedBes)
        Me.pnlBottom.Controls.Add(Me.btnRemoveRow)
        Me.pnlBottom.Controls.Add(Me.chkPrint)
        Me.pnlBottom.Controls.Add(Me.chkSelectedRows)
        Me.pnlBottom.Controls.Add(Me.btnUpdateRow)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 268)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.pnlBottom.Size = New System.Drawing.Size(623, 36)
        Me.pnlBottom.TabIndex = 3
        '
        'btnBedBes
        '
        Me.btnBedBes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBedBes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBedBes.Location = New System.Drawing.Point(460, 6)
        Me.btnBedBes.Name = "btnBedBes"
        Me.btnBedBes.Size = New System.Drawing.Size(27, 23)
        Me.btnBedBes.TabIndex = 14
        Me.btnBedBes.Text = "F8"
        Me.btnBedBes.UseVisualStyleBackColor = False
        Me.btnBedBes.Visible = False
        '
        'btnRemoveRow
        '
        Me.btnRemoveRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveRow.ForeColor = System.Drawing.Color.Red
        Me.btnRemoveRow.Location = New System.Drawing.Point(489, 6)
        Me.btnRemoveRow.Name = "btnRemoveRow"
        Me.btnRemoveRow.Size = New System.Drawing.Size(63, 23)
        Me.btnRemoveRow.TabIndex = 1
        Me.btnRemoveRow.Text = "حذف"
        Me.btnRemoveRow.UseVisualStyleBackColor = True
        '
        'chkPrint
        '
        Me.chkPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPrint.AutoSize = True
        Me.chkPrint.Location = New System.Drawing.Point(385, 9)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkPrint.Size = New System.Drawing.Size(73, 17)
        Me.chkPrint.TabIndex = 2
        Me.chkPrint.Text = "چاپ رسید"
        Me.chkPrint.UseVisualStyleBackColor = True
        '
        'chkSelectedRows
        '
        Me.chkSelectedRows.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSelectedRows.AutoSize = True
        Me.chkSelectedRows.Location = New System.Drawing.Point(261, 9)
        Me.chkSelectedRows.Name = "chkSelectedRows"
        Me.chkSelectedRows.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkSelectedRows.Size = New System.Drawing.Size(120, 17)
        Me.chkSelectedRows.TabIndex = 3
        Me.chkSelectedRows.Text = "رديفهاي انتخاب شده"
        Me.chkSelectedRows.UseVisualStyleBackColor = True
        '
        'btnUpdateRow
        '
        Me.btnUpdateRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateRow.Location = New System.Drawing.Point(556, 6)
        Me.btnUpdateRow.Name = "btnUpdateRow"
        Me.btnUpdateRow.Size = New System.Drawing.Size(63, 23)
        Me.btnUpdateRow.TabIndex = 0
        Me.btnUpdateRow.Text = "اصلاح"
        Me.btnUpdateRow.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(15, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(63, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(84, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(63, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cboPName
        '
        Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(263, 20)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.Size = New System.Drawing.Size(36, 21)
        Me.cboPName.TabIndex = 13
        Me.cboPName.Visible = False
        '
        'cboBabat
        '
        Me.cboBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBabat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBabat.FormattingEnabled = True
        Me.cboBabat.Location = New System.Drawing.Point(223, 20)
        Me.cboBabat.Name = "cboBabat"
        Me.cboBabat.Size = New System.Drawing.Size(36, 21)
        Me.cboBabat.TabIndex = 9
        Me.cboBabat.Visible = False
        '
        'txtSanadID
        '
        Me.txtSanadID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSanadID.Location = New System.Drawing.Point(302, 20)
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.Size = New System.Drawing.Size(17, 21)
        Me.txtSanadID.TabIndex = 12
        Me.txtSanadID.Visible = False
        '
        'mnuSndInsert
        '
        Me.mnuSndInsert.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddRow})
        Me.mnuSndInsert.Location = New System.Drawing.Point(0, 0)
        Me.mnuSndInsert.Name = "mnuSndInsert"
        Me.mnuSndInsert.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.mnuSndInsert.Size = New System.Drawing.Size(623, 24)
        Me.mnuSndInsert.TabIndex = 0
        Me.mnuSndInsert.Text = "MenuStrip1"
        '
        'mnuAddRow
        '
        Me.mnuAddRow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCHInsert, Me.ToolStripSeparator1, Me.mnuPCheque, Me.mnuBHIn, Me.ToolStripSeparator2, Me.mnuRCheque, Me.mnuRCOut, Me.mnuRCOutReturn, Me.ToolStripSeparator3, Me.mnuCredit, Me.ToolStripSeparator4, Me.mnuDiscount, Me.ToolStripSeparator5, Me.mnuMore})
        Me.mnuAddRow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAddRow.Name = "mnuAddRow"
        Me.mnuAddRow.Size = New System.Drawing.Size(66, 20)
        Me.mnuAddRow.Text = "ردیف جدید"
        '
        'mnuCHInsert
        '
        Me.mnuCHInsert.Name = "mnuCHInsert"
        Me.mnuCHInsert.Size = New System.Drawing.Size(172, 22)
        Me.mnuCHInsert.Text = "نقدی"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'mnuPCheque
        '
        Me.mnuPCheque.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBHOut, Me.mnuBHOutOld, Me.ToolStripSeparator6, Me.mnuBHReturned})
        Me.mnuPCheque.Name = "mnuPCheque"
        Me.mnuPCheque.Size = New System.Drawing.Size(172, 22)
        Me.mnuPCheque.Text = "چک / سند بانکی"
        '
        'mnuBHOut
        '
        Me.mnuBHOut.Name = "mnuBHOut"
        Me.mnuBHOut.Size = New System.Drawing.Size(168, 22)
        Me.mnuBHOut.Text = "پرداخت چک جدید"
        '
        'mnuBHOutOld
        '
        Me.mnuBHOutOld.Name = "mnuBHOutOld"
        Me.mnuBHOutOld.Size = New System.Drawing.Size(168, 22)
        Me.mnuBHOutOld.Text = "انتخاب چک مرجوعی"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(165, 6)
        '
        'mnuBHReturned
        '
        Me.mnuBHReturned.Name = "mnuBHReturned"
        Me.mnuBHReturned.Size = New System.Drawing.Size(168, 22)
        Me.mnuBHReturned.Text = "مرجوع چک پرداختی"
        '
        'mnuBHIn
        '
        Me.mnuBHIn.Name = "mnuBHIn"
        Me.mnuBHIn.Size = New System.Drawing.Size(172, 22)
        Me.mnuBHIn.Text = "دریافت فیش بانکی"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        'mnuRCheque
        '
        Me.mnuRCheque.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRCInsert, Me.mnuRasGiri})
        Me.mnuRCheque.Name = "mnuRCheque"
        Me.mnuRCheque.Size = New System.Drawing.Size(172, 22)
        Me.mnuRCheque.Text = "دریافت چک"
        '
        'mnuRCInsert
        '
        Me.mnuRCInsert.Name = "mnuRCInsert"
        Me.mnuRCInsert.Size = New System.Drawing.Size(142, 22)
        Me.mnuRCInsert.Text = "دریافت چک"
        '
        'mnuRasGiri
        '
        Me.mnuRasGiri.Name = "mnuRasGiri"
        Me.mnuRasGiri.Size = New System.Drawing.Size(142, 22)
        Me.mnuRasGiri.Text = "راس گیری چک"
        '
        'mnuRCOut
        '
        Me.mnuRCOut.Name = "mnuRCOut"
        Me.mnuRCOut.Size = New System.Drawing.Size(172, 22)
        Me.mnuRCOut.Text = "خرج چک"
        '
        'mnuRCOutReturn
        '
        Me.mnuRCOutReturn.Name = "mnuRCOutReturn"
        Me.mnuRCOutReturn.Size = New System.Drawing.Size(172, 22)
        Me.mnuRCOutReturn.Text = "مرجوع چک خرج شده"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(169, 6)
        '
        'mnuCredit
        '
        Me.mnuCredit.Name = "mnuCredit"
        Me.mnuCredit.Size = New System.Drawing.Size(172, 22)
        Me.mnuCredit.Text = "اعتباری"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(169, 6)
        '
        'mnuDiscount
        '
        Me.mnuDiscount.Name = "mnuDiscount"
        Me.mnuDiscount.Size = New System.Drawing.Size(172, 22)
        Me.mnuDiscount.Text = "تخفیف"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(169, 6)
        '
        'mnuMore
        '
        Me.mnuMore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHInsert, Me.mnuMInsert, Me.mnuFrInsert})
        Me.mnuMore.Name = "mnuMore"
        Me.mnuMore.Size = New System.Drawing.Size(172, 22)
        Me.mnuMore.Text = "بیشتر . . ."
        '
        'mnuHInsert
        '
        Me.mnuHInsert.Name = "mnuHInsert"
        Me.mnuHInsert.Size = New System.Drawing.Size(128, 22)
        Me.mnuHInsert.Text = "هزینه/درآمد"
        '
        'mnuMInsert
        '
        Me.mnuMInsert.Name = "mnuMInsert"
        Me.mnuMInsert.Size = New System.Drawing.Size(128, 22)
        Me.mnuMInsert.Text = "سرمایه"
        '
        'mnuFrInsert
        '
        Me.mnuFrInsert.Name = "mnuFrInsert"
        Me.mnuFrInsert.Size = New System.Drawing.Size(128, 22)
        Me.mnuFrInsert.Text = "اموال"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.mskIDate)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.txtMandeh)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.cboPName)
        Me.GroupBox1.Controls.Add(Me.lblMandeh)
        Me.GroupBox1.Controls.Add(Me.txtOSanadID)
        Me.GroupBox1.Controls.Add(Me.cboBabat)
        Me.GroupBox1.Controls.Add(Me.txtSanadID)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GroupBox1.Size = New System.Drawing.Size(619, 77)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "اطلاعات کلی سند"
        '
        'mskIDate
        '
        Me.mskIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Default_
        Me.mskIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskIDate.Day = 26
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Enabled = False
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.Location = New System.Drawing.Point(348, 20)
        Me.mskIDate.Month = 2
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.PersianDate = "1399/02/26"
        Me.mskIDate.SelectedDate = "1399/02/26"
        Me.mskIDate.ShowLongDateString = True
        Me.mskIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskIDate.TabIndex = 1
        Me.mskIDate.Year = 1399
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(14, 48)
        Me.txtDescription.MaxLength = 100
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(551, 21)
        Me.txtDescription.TabIndex = 5
        '
        'txtMandeh
        '
        Me.txtMandeh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMandeh.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtMandeh.ForeColor = System.Drawing.Color.Red
        Me.txtMandeh.Location = New System.Drawing.Point(14, 20)
        Me.txtMandeh.Name = "txtMandeh"
        Me.txtMandeh.ReadOnly = True
        Me.txtMandeh.Size = New System.Drawing.Size(134, 21)
        Me.txtMandeh.TabIndex = 3
        Me.txtMandeh.TabStop = False
        Me.txtMandeh.Text = "0"
        Me.txtMandeh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(570, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "توضیحات:"
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(570, 23)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(32, 13)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "تاریخ:"
        '
        'lblMandeh
        '
        Me.lblMandeh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMandeh.AutoSize = True
        Me.lblMandeh.ForeColor = System.Drawing.Color.Red
        Me.lblMandeh.Location = New System.Drawing.Point(150, 24)
        Me.lblMandeh.Name = "lblMandeh"
        Me.lblMandeh.Size = New System.Drawing.Size(70, 13)
        Me.lblMandeh.TabIndex = 2
        Me.lblMandeh.Text = "مانده پرداخت:"
        '
        'txtOSanadID
        '
        Me.txtOSanadID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOSanadID.Location = New System.Drawing.Point(322, 20)
        Me.txtOSanadID.Name = "txtOSanadID"
        Me.txtOSanadID.Size = New System.Drawing.Size(17, 21)
        Me.txtOSanadID.TabIndex = 12
        Me.txtOSanadID.Visible = False
        '
        'txtTax
        '
        Me.txtTax.Location = New System.Drawing.Point(15, 3)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(100, 21)
        Me.txtTax.TabIndex = 4
        Me.txtTax.Visible = False
        '
        'frmDocInsert
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(623, 304)
        Me.Controls.Add(Me.txtTax)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.mnuSndInsert)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuSndInsert
        Me.MaximizeBox = False
        Me.Name = "frmDocInsert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "سند جدید"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.mnuSndInsert.ResumeLayout(False)
        Me.mnuSndInsert.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
