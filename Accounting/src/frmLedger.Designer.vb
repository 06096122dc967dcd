<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLedger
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblBed = New System.Windows.Forms.Label()
        Me.txtBed = New System.Windows.Forms.TextBox()
        Me.lblBes = New System.Windows.Forms.Label()
        Me.txtBes = New System.Windows.Forms.TextBox()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Babat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.State = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mandeh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.lblIDate = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.chkAccount = New System.Windows.Forms.CheckBox()
        Me.cboAccount = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBottom.SuspendLayout()
        Me.tls.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.lblBed)
        Me.pnlBottom.Controls.Add(Me.txtBed)
        Me.pnlBottom.Controls.Add(Me.lblBes)
        Me.pnlBottom.Controls.Add(Me.txtBes)
        Me.pnlBottom.Controls.Add(Me.lblSum)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 460)
        Me.pnlBottom.Size = New System.Drawing.Size(900, 40)
        Me.pnlBottom.TabIndex = 2
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblBed
        '
        Me.lblBed.Location = New System.Drawing.Point(6, 10)
        Me.lblBed.Size = New System.Drawing.Size(95, 21)
        Me.lblBed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBed.Text = "جمع بدهکار دوره:"
        Me.lblBed.Name = "lblBed"
        Me.lblBed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtBed
        '
        Me.txtBed.Location = New System.Drawing.Point(105, 10)
        Me.txtBed.Size = New System.Drawing.Size(110, 21)
        Me.txtBed.ReadOnly = True
        Me.txtBed.TabStop = False
        Me.txtBed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBed.TabIndex = 0
        Me.txtBed.Name = "txtBed"
        Me.txtBed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtBed.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblBes
        '
        Me.lblBes.Location = New System.Drawing.Point(225, 10)
        Me.lblBes.Size = New System.Drawing.Size(100, 21)
        Me.lblBes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBes.Text = "جمع بستانکار دوره:"
        Me.lblBes.Name = "lblBes"
        Me.lblBes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblBes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtBes
        '
        Me.txtBes.Location = New System.Drawing.Point(329, 10)
        Me.txtBes.Size = New System.Drawing.Size(110, 21)
        Me.txtBes.ReadOnly = True
        Me.txtBes.TabStop = False
        Me.txtBes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBes.TabIndex = 1
        Me.txtBes.Name = "txtBes"
        Me.txtBes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtBes.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblSum
        '
        Me.lblSum.Location = New System.Drawing.Point(449, 10)
        Me.lblSum.Size = New System.Drawing.Size(60, 21)
        Me.lblSum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSum.Text = "مانده:"
        Me.lblSum.Name = "lblSum"
        Me.lblSum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtSum
        '
        Me.txtSum.Location = New System.Drawing.Point(513, 10)
        Me.txtSum.Size = New System.Drawing.Size(110, 21)
        Me.txtSum.ReadOnly = True
        Me.txtSum.TabStop = False
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSum.TabIndex = 2
        Me.txtSum.Name = "txtSum"
        Me.txtSum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(809, 9)
        Me.btnClose.Size = New System.Drawing.Size(85, 23)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "انصراف"
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.IDate, Me.SanadID, Me.Babat, Me.Comment, Me.Bed, Me.Bes, Me.State, Me.Mandeh, Me.Description})
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Size = New System.Drawing.Size(900, 435)
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.TabIndex = 0
        Me.dgv.Name = "dgv"
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.Width = 45
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.RadifNo.Name = "RadifNo"
        '
        'IDate
        '
        Me.IDate.HeaderText = "تاریخ"
        Me.IDate.ReadOnly = True
        Me.IDate.Width = 80
        Me.IDate.Name = "IDate"
        '
        'SanadID
        '
        Me.SanadID.HeaderText = "سند"
        Me.SanadID.ReadOnly = True
        Me.SanadID.Width = 60
        Me.SanadID.Name = "SanadID"
        '
        'Babat
        '
        Me.Babat.HeaderText = "نوع سند"
        Me.Babat.ReadOnly = True
        Me.Babat.Width = 110
        Me.Babat.Name = "Babat"
        '
        'Comment
        '
        Me.Comment.HeaderText = "شرح"
        Me.Comment.ReadOnly = True
        Me.Comment.Width = 260
        Me.Comment.Name = "Comment"
        '
        'Bed
        '
        Me.Bed.HeaderText = "بدهکار"
        Me.Bed.ReadOnly = True
        Me.Bed.Width = 110
        Me.Bed.Name = "Bed"
        '
        'Bes
        '
        Me.Bes.HeaderText = "بستانکار"
        Me.Bes.ReadOnly = True
        Me.Bes.Width = 110
        Me.Bes.Name = "Bes"
        '
        'State
        '
        Me.State.HeaderText = "تشخیص"
        Me.State.ReadOnly = True
        Me.State.Width = 50
        Me.State.Name = "State"
        '
        'Mandeh
        '
        Me.Mandeh.HeaderText = "مانده"
        Me.Mandeh.ReadOnly = True
        Me.Mandeh.Width = 110
        Me.Mandeh.Name = "Mandeh"
        '
        'Description
        '
        Me.Description.HeaderText = "توضیحات"
        Me.Description.ReadOnly = True
        Me.Description.Width = 200
        Me.Description.Name = "Description"
        '
        'tls
        '
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch})
        Me.tls.AllowMerge = False
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Size = New System.Drawing.Size(900, 25)
        Me.tls.TabIndex = 1
        Me.tls.Text = "ToolStrip1"
        Me.tls.Name = "tls"
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = My.Resources.Resources.refresh
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "بازخواني"
        Me.btnRefresh.Name = "btnRefresh"
        '
        'btnFilter
        '
        Me.btnFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFilter.Image = My.Resources.Resources.funnel
        Me.btnFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFilter.Size = New System.Drawing.Size(23, 22)
        Me.btnFilter.Text = "فيلتر"
        Me.btnFilter.Name = "btnFilter"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'btnPrint
        '
        Me.btnPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAllRows, Me.mnuSelectedRows})
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Image = My.Resources.Resources.printer
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Size = New System.Drawing.Size(29, 22)
        Me.btnPrint.Text = "چاپ"
        Me.btnPrint.Name = "btnPrint"
        '
        'mnuAllRows
        '
        Me.mnuAllRows.Size = New System.Drawing.Size(168, 22)
        Me.mnuAllRows.Text = "تمام ردیف ها"
        Me.mnuAllRows.Name = "mnuAllRows"
        '
        'mnuSelectedRows
        '
        Me.mnuSelectedRows.Size = New System.Drawing.Size(168, 22)
        Me.mnuSelectedRows.Text = "ردیفهای انتخاب شده"
        Me.mnuSelectedRows.Name = "mnuSelectedRows"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'btnSearch
        '
        Me.btnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSearch.Image = My.Resources.Resources.search
        Me.btnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearch.Size = New System.Drawing.Size(23, 22)
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.Name = "btnSearch"
        '
        'gbxFilter
        '
        Me.gbxFilter.Controls.Add(Me.lblIDate)
        Me.gbxFilter.Controls.Add(Me.Label8)
        Me.gbxFilter.Controls.Add(Me.mskFDate)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.mskTDate)
        Me.gbxFilter.Controls.Add(Me.chkAccount)
        Me.gbxFilter.Controls.Add(Me.cboAccount)
        Me.gbxFilter.Controls.Add(Me.btnOK)
        Me.gbxFilter.Controls.Add(Me.btnCancel)
        Me.gbxFilter.Location = New System.Drawing.Point(295, 80)
        Me.gbxFilter.Size = New System.Drawing.Size(310, 170)
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.TabIndex = 3
        Me.gbxFilter.Text = "فيلتر"
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'lblIDate
        '
        Me.lblIDate.Location = New System.Drawing.Point(12, 20)
        Me.lblIDate.Size = New System.Drawing.Size(45, 21)
        Me.lblIDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIDate.Text = "تاریخ"
        Me.lblIDate.Name = "lblIDate"
        Me.lblIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblIDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(60, 20)
        Me.Label8.Size = New System.Drawing.Size(22, 21)
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Text = "از"
        Me.Label8.Name = "Label8"
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'mskFDate
        '
        Me.mskFDate.Location = New System.Drawing.Point(88, 20)
        Me.mskFDate.Size = New System.Drawing.Size(210, 21)
        Me.mskFDate.BackColor = System.Drawing.Color.White
        Me.mskFDate.BorderColor = System.Drawing.Color.Black
        Me.mskFDate.EmptyPersianDate = ""
        Me.mskFDate.TabIndex = 0
        Me.mskFDate.Name = "mskFDate"
        Me.mskFDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(60, 47)
        Me.Label2.Size = New System.Drawing.Size(22, 21)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Text = "تا"
        Me.Label2.Name = "Label2"
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'mskTDate
        '
        Me.mskTDate.Location = New System.Drawing.Point(88, 47)
        Me.mskTDate.Size = New System.Drawing.Size(210, 21)
        Me.mskTDate.BackColor = System.Drawing.Color.White
        Me.mskTDate.BorderColor = System.Drawing.Color.Black
        Me.mskTDate.EmptyPersianDate = ""
        Me.mskTDate.TabIndex = 1
        Me.mskTDate.Name = "mskTDate"
        Me.mskTDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        '
        'chkAccount
        '
        Me.chkAccount.Location = New System.Drawing.Point(12, 76)
        Me.chkAccount.Size = New System.Drawing.Size(72, 21)
        Me.chkAccount.TabIndex = 2
        Me.chkAccount.Text = "حساب"
        Me.chkAccount.Name = "chkAccount"
        Me.chkAccount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkAccount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkAccount.UseVisualStyleBackColor = True
        '
        'cboAccount
        '
        Me.cboAccount.Location = New System.Drawing.Point(88, 76)
        Me.cboAccount.Size = New System.Drawing.Size(210, 21)
        Me.cboAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAccount.Enabled = False
        Me.cboAccount.FormattingEnabled = True
        Me.cboAccount.TabIndex = 3
        Me.cboAccount.Name = "cboAccount"
        Me.cboAccount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboAccount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(18, 135)
        Me.btnOK.Size = New System.Drawing.Size(66, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "تایید"
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(226, 135)
        Me.btnCancel.Size = New System.Drawing.Size(66, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmLedger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.tls)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.pnlBottom)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CancelButton = Me.btnClose
        Me.ForeColor = System.Drawing.Color.Black
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Name = "frmLedger"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "دفتر کل"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxFilter.ResumeLayout(False)
        Me.gbxFilter.PerformLayout()
        Me.tls.ResumeLayout(False)
        Me.tls.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents lblBed As System.Windows.Forms.Label
    Friend WithEvents txtBed As System.Windows.Forms.TextBox
    Friend WithEvents lblBes As System.Windows.Forms.Label
    Friend WithEvents txtBes As System.Windows.Forms.TextBox
    Friend WithEvents lblSum As System.Windows.Forms.Label
    Friend WithEvents txtSum As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents RadifNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SanadID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Babat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents State As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mandeh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tls As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAllRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectedRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskTDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents chkAccount As System.Windows.Forms.CheckBox
    Friend WithEvents cboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
