<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBank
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnBHistory = New System.Windows.Forms.Button()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.txtRAmount = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSumSupply = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnAmount = New System.Windows.Forms.Button()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PosIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PosType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Port = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Code, Me.BName, Me.AccountNo, Me.AccountType, Me.Amount, Me.RAmount, Me.Description, Me.PosIP, Me.ID, Me.PosType, Me.Port})
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(1225, 296)
        Me.dgv.TabIndex = 0
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnBHistory)
        Me.pnlBottom.Controls.Add(Me.txtAmount)
        Me.pnlBottom.Controls.Add(Me.txtRAmount)
        Me.pnlBottom.Controls.Add(Me.Label1)
        Me.pnlBottom.Controls.Add(Me.lblSumSupply)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnUpdate)
        Me.pnlBottom.Controls.Add(Me.btnInsert)
        Me.pnlBottom.Controls.Add(Me.btnAmount)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 298)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1231, 34)
        Me.pnlBottom.TabIndex = 1
        '
        'btnBHistory
        '
        Me.btnBHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBHistory.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBHistory.Location = New System.Drawing.Point(976, 4)
        Me.btnBHistory.Name = "btnBHistory"
        Me.btnBHistory.Size = New System.Drawing.Size(85, 23)
        Me.btnBHistory.TabIndex = 2
        Me.btnBHistory.Text = "لیست موجودی"
        Me.btnBHistory.UseVisualStyleBackColor = True
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Info
        Me.txtAmount.ForeColor = System.Drawing.Color.Blue
        Me.txtAmount.Location = New System.Drawing.Point(306, 6)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
        Me.txtAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAmount.Size = New System.Drawing.Size(114, 21)
        Me.txtAmount.TabIndex = 4
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRAmount
        '
        Me.txtRAmount.BackColor = System.Drawing.SystemColors.Info
        Me.txtRAmount.ForeColor = System.Drawing.Color.Blue
        Me.txtRAmount.Location = New System.Drawing.Point(72, 6)
        Me.txtRAmount.Name = "txtRAmount"
        Me.txtRAmount.ReadOnly = True
        Me.txtRAmount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRAmount.Size = New System.Drawing.Size(114, 21)
        Me.txtRAmount.TabIndex = 6
        Me.txtRAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(422, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "مجموع موجودی"
        '
        'lblSumSupply
        '
        Me.lblSumSupply.AutoSize = True
        Me.lblSumSupply.BackColor = System.Drawing.Color.Transparent
        Me.lblSumSupply.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSumSupply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSumSupply.Location = New System.Drawing.Point(187, 9)
        Me.lblSumSupply.Name = "lblSumSupply"
        Me.lblSumSupply.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSumSupply.Size = New System.Drawing.Size(113, 13)
        Me.lblSumSupply.TabIndex = 5
        Me.lblSumSupply.Text = "مجموع موجودی واقعی"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(63, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(1067, 4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(77, 23)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "اصلاح بانک"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsert.Location = New System.Drawing.Point(1150, 4)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(75, 23)
        Me.btnInsert.TabIndex = 0
        Me.btnInsert.Text = "تعریف بانک"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'btnAmount
        '
        Me.btnAmount.Location = New System.Drawing.Point(614, 4)
        Me.btnAmount.Name = "btnAmount"
        Me.btnAmount.Size = New System.Drawing.Size(85, 23)
        Me.btnAmount.TabIndex = 8
        Me.btnAmount.Text = "موجودی"
        Me.btnAmount.UseVisualStyleBackColor = True
        Me.btnAmount.Visible = False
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
        Me.Code.HeaderText = "کد بانک"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = True
        '
        'BName
        '
        Me.BName.HeaderText = "نام بانک"
        Me.BName.Name = "BName"
        Me.BName.ReadOnly = True
        '
        'AccountNo
        '
        Me.AccountNo.HeaderText = "شماره حساب"
        Me.AccountNo.Name = "AccountNo"
        Me.AccountNo.ReadOnly = True
        '
        'AccountType
        '
        Me.AccountType.HeaderText = "نوع حساب"
        Me.AccountType.Name = "AccountType"
        Me.AccountType.ReadOnly = True
        '
        'Amount
        '
        DataGridViewCellStyle8.Format = "###,0.##"
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle8
        Me.Amount.HeaderText = "موجودی"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        '
        'RAmount
        '
        DataGridViewCellStyle9.Format = "###,0.##"
        Me.RAmount.DefaultCellStyle = DataGridViewCellStyle9
        Me.RAmount.HeaderText = "موجودی واقعی"
        Me.RAmount.Name = "RAmount"
        Me.RAmount.ReadOnly = True
        '
        'Description
        '
        Me.Description.HeaderText = "توضیحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'PosIP
        '
        Me.PosIP.HeaderText = "IP کارتخوان"
        Me.PosIP.Name = "PosIP"
        Me.PosIP.ReadOnly = True
        '
        'ID
        '
        Me.ID.HeaderText = "سریال"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'PosType
        '
        Me.PosType.HeaderText = "نوع کارت خوان"
        Me.PosType.Name = "PosType"
        Me.PosType.ReadOnly = True
        '
        'Port
        '
        Me.Port.HeaderText = "پورت کارتخوان"
        Me.Port.Name = "Port"
        Me.Port.ReadOnly = True
        '
        'frmBank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(1231, 332)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmBank"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "بانک"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnBHistory As System.Windows.Forms.Button
    Friend WithEvents lblSumSupply As System.Windows.Forms.Label
    Friend WithEvents txtRAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnAmount As System.Windows.Forms.Button
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadifNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PosIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PosType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Port As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
