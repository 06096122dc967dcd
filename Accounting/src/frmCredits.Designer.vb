<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCredits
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCredits))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.dtp = New FreeControls.PersianDateTimePicker()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.gbxFilter = New System.Windows.Forms.GroupBox()
        Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.chkBes = New System.Windows.Forms.CheckBox()
        Me.chkBed = New System.Windows.Forms.CheckBox()
        Me.cboDate = New System.Windows.Forms.ComboBox()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.cboBabat = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amaliat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Babat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.State = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tls = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuAllRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectedRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnSendSms = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuSmsAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSmsSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBottom.SuspendLayout()
        Me.gbxFilter.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tls.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.dtp)
        Me.pnlBottom.Controls.Add(Me.btnUpdate)
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.txtTotal)
        Me.pnlBottom.Controls.Add(Me.lblSum)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 349)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(912, 34)
        Me.pnlBottom.TabIndex = 3
        '
        'dtp
        '
        Me.dtp.BackColor = System.Drawing.Color.White
        Me.dtp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.dtp.Location = New System.Drawing.Point(551, 9)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(175, 18)
        Me.dtp.TabIndex = 6
        Me.dtp.Text = "PersianDateTimePicker1"
        Me.dtp.Value = CType(resources.GetObject("dtp.Value"), FreeControls.PersianDate)
        Me.dtp.Visible = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(825, 6)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 0
        Me.btnUpdate.Text = "اصلاح"
        Me.btnUpdate.UseVisualStyleBackColor = True
        Me.btnUpdate.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(231, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "مبلغ كل:"
        Me.Label3.Visible = False
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Info
        Me.txtTotal.ForeColor = System.Drawing.Color.Blue
        Me.txtTotal.Location = New System.Drawing.Point(96, 6)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTotal.Size = New System.Drawing.Size(129, 21)
        Me.txtTotal.TabIndex = 5
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTotal.Visible = False
        '
        'lblSum
        '
        Me.lblSum.AutoSize = True
        Me.lblSum.BackColor = System.Drawing.Color.Transparent
        Me.lblSum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSum.Location = New System.Drawing.Point(434, 9)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSum.Size = New System.Drawing.Size(43, 13)
        Me.lblSum.TabIndex = 2
        Me.lblSum.Text = "مجموع:"
        Me.lblSum.Visible = False
        '
        'txtSum
        '
        Me.txtSum.BackColor = System.Drawing.SystemColors.Info
        Me.txtSum.ForeColor = System.Drawing.Color.Blue
        Me.txtSum.Location = New System.Drawing.Point(293, 6)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = True
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSum.Size = New System.Drawing.Size(135, 21)
        Me.txtSum.TabIndex = 3
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSum.Visible = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(7, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'gbxFilter
        '
        Me.gbxFilter.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.gbxFilter.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbxFilter.Controls.Add(Me.mskTDate)
        Me.gbxFilter.Controls.Add(Me.mskFDate)
        Me.gbxFilter.Controls.Add(Me.Label2)
        Me.gbxFilter.Controls.Add(Me.Label7)
        Me.gbxFilter.Controls.Add(Me.Label5)
        Me.gbxFilter.Controls.Add(Me.Label1)
        Me.gbxFilter.Controls.Add(Me.Label6)
        Me.gbxFilter.Controls.Add(Me.lblPName)
        Me.gbxFilter.Controls.Add(Me.chkBes)
        Me.gbxFilter.Controls.Add(Me.chkBed)
        Me.gbxFilter.Controls.Add(Me.cboDate)
        Me.gbxFilter.Controls.Add(Me.cboPName)
        Me.gbxFilter.Controls.Add(Me.cboBabat)
        Me.gbxFilter.Controls.Add(Me.btnCancel)
        Me.gbxFilter.Controls.Add(Me.btnOK)
        Me.gbxFilter.Controls.Add(Me.Label4)
        Me.gbxFilter.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxFilter.ForeColor = System.Drawing.SystemColors.Highlight
        Me.gbxFilter.Location = New System.Drawing.Point(306, 73)
        Me.gbxFilter.Name = "gbxFilter"
        Me.gbxFilter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.gbxFilter.Size = New System.Drawing.Size(325, 206)
        Me.gbxFilter.TabIndex = 0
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
        Me.mskTDate.Location = New System.Drawing.Point(29, 66)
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
        Me.mskFDate.Location = New System.Drawing.Point(29, 42)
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
        Me.Label2.Location = New System.Drawing.Point(250, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "تا"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(274, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "|"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(262, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "|__"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(262, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "|__"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(250, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "از"
        '
        'lblPName
        '
        Me.lblPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPName.AutoSize = True
        Me.lblPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPName.ForeColor = System.Drawing.Color.Black
        Me.lblPName.Location = New System.Drawing.Point(269, 122)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.Size = New System.Drawing.Size(38, 13)
        Me.lblPName.TabIndex = 13
        Me.lblPName.Text = "شخص"
        '
        'chkBes
        '
        Me.chkBes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBes.AutoSize = True
        Me.chkBes.Checked = True
        Me.chkBes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBes.ForeColor = System.Drawing.Color.Black
        Me.chkBes.Location = New System.Drawing.Point(105, 96)
        Me.chkBes.Name = "chkBes"
        Me.chkBes.Size = New System.Drawing.Size(47, 17)
        Me.chkBes.TabIndex = 6
        Me.chkBes.Text = "طلب"
        Me.chkBes.UseVisualStyleBackColor = True
        '
        'chkBed
        '
        Me.chkBed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBed.AutoSize = True
        Me.chkBed.Checked = True
        Me.chkBed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBed.ForeColor = System.Drawing.Color.Black
        Me.chkBed.Location = New System.Drawing.Point(201, 96)
        Me.chkBed.Name = "chkBed"
        Me.chkBed.Size = New System.Drawing.Size(54, 17)
        Me.chkBed.TabIndex = 5
        Me.chkBed.Text = "بدهي"
        Me.chkBed.UseVisualStyleBackColor = True
        '
        'cboDate
        '
        Me.cboDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboDate.FormattingEnabled = True
        Me.cboDate.Items.AddRange(New Object() {"تاریخ", "سر رسید"})
        Me.cboDate.Location = New System.Drawing.Point(177, 15)
        Me.cboDate.Name = "cboDate"
        Me.cboDate.Size = New System.Drawing.Size(105, 21)
        Me.cboDate.TabIndex = 0
        '
        'cboPName
        '
        Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(29, 119)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.Size = New System.Drawing.Size(234, 21)
        Me.cboPName.TabIndex = 8
        '
        'cboBabat
        '
        Me.cboBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBabat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBabat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboBabat.FormattingEnabled = True
        Me.cboBabat.Location = New System.Drawing.Point(29, 146)
        Me.cboBabat.Name = "cboBabat"
        Me.cboBabat.Size = New System.Drawing.Size(234, 21)
        Me.cboBabat.TabIndex = 10
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(91, 177)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(172, 177)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(275, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "بابت"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Amaliat, Me.SanadID, Me.IDate, Me.RDate, Me.Amount, Me.PName, Me.Babat, Me.MTel, Me.Description, Me.ID, Me.State})
        Me.dgv.Location = New System.Drawing.Point(0, 25)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(912, 324)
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
        'RDate
        '
        Me.RDate.HeaderText = "سر رسید"
        Me.RDate.Name = "RDate"
        Me.RDate.ReadOnly = True
        '
        'Amount
        '
        DataGridViewCellStyle3.Format = "###,0.####"
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle3
        Me.Amount.HeaderText = "مبلغ"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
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
        'MTel
        '
        Me.MTel.HeaderText = "موبایل"
        Me.MTel.Name = "MTel"
        Me.MTel.ReadOnly = True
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
        'State
        '
        Me.State.HeaderText = "State"
        Me.State.Name = "State"
        Me.State.ReadOnly = True
        Me.State.Visible = False
        '
        'tls
        '
        Me.tls.AllowMerge = False
        Me.tls.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnFilter, Me.ToolStripSeparator1, Me.btnPrint, Me.ToolStripSeparator2, Me.btnSearch, Me.ToolStripSeparator3, Me.btnSendSms})
        Me.tls.Location = New System.Drawing.Point(0, 0)
        Me.tls.Name = "tls"
        Me.tls.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tls.Size = New System.Drawing.Size(912, 25)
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
        Me.mnuAllRows.Size = New System.Drawing.Size(168, 22)
        Me.mnuAllRows.Text = "تمام ردیف ها"
        '
        'mnuSelectedRows
        '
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnSendSms
        '
        Me.btnSendSms.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSendSms.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSmsAll, Me.mnuSmsSelected})
        Me.btnSendSms.Enabled = False
        Me.btnSendSms.Image = My.Resources.Resources.sms
        Me.btnSendSms.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSendSms.Name = "btnSendSms"
        Me.btnSendSms.Size = New System.Drawing.Size(29, 22)
        Me.btnSendSms.Text = "ToolStripDropDownButton1"
        Me.btnSendSms.ToolTipText = "ارسال پیامک"
        '
        'mnuSmsAll
        '
        Me.mnuSmsAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSmsAll.Name = "mnuSmsAll"
        Me.mnuSmsAll.Size = New System.Drawing.Size(223, 22)
        Me.mnuSmsAll.Text = "ارسال برای تمام ردیف ها"
        '
        'mnuSmsSelected
        '
        Me.mnuSmsSelected.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSmsSelected.Name = "mnuSmsSelected"
        Me.mnuSmsSelected.Size = New System.Drawing.Size(223, 22)
        Me.mnuSmsSelected.Text = "ارسال برای ردیفهای انتخاب شده"
        '
        'frmCredits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(912, 383)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.gbxFilter)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.tls)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmCredits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "بدهی / طلب های سررسيد دار"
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
    Friend WithEvents txtSum As TextBox
    Friend WithEvents btnClose As Button
    Friend WithEvents gbxFilter As GroupBox
    Friend WithEvents cboPName As ComboBox
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents dgv As DataGridView
    Friend WithEvents tls As ToolStrip
    Friend WithEvents btnRefresh As ToolStripButton
    Friend WithEvents btnFilter As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btnSearch As ToolStripButton
    Friend WithEvents cboBabat As ComboBox
    Friend WithEvents cboDate As ComboBox
    Friend WithEvents btnPrint As ToolStripDropDownButton
    Friend WithEvents mnuAllRows As ToolStripMenuItem
    Friend WithEvents mnuSelectedRows As ToolStripMenuItem
    Friend WithEvents chkBes As CheckBox
    Friend WithEvents chkBed As CheckBox
    Friend WithEvents btnUpdate As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents lblPName As Label
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents btnSendSms As ToolStripDropDownButton
    Friend WithEvents mnuSmsAll As ToolStripMenuItem
    Friend WithEvents mnuSmsSelected As ToolStripMenuItem
    Friend WithEvents RadifNo As DataGridViewTextBoxColumn
    Friend WithEvents Amaliat As DataGridViewTextBoxColumn
    Friend WithEvents SanadID As DataGridViewTextBoxColumn
    Friend WithEvents IDate As DataGridViewTextBoxColumn
    Friend WithEvents RDate As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents PName As DataGridViewTextBoxColumn
    Friend WithEvents Babat As DataGridViewTextBoxColumn
    Friend WithEvents MTel As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents State As DataGridViewTextBoxColumn
    Friend WithEvents dtp As FreeControls.PersianDateTimePicker
    Friend WithEvents mskTDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label6 As Label
End Class
