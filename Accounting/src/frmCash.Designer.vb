<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCash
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
        Dim dgvCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dgvCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblSumSupply = New System.Windows.Forms.Label()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnCHistory = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBottom.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.lblSumSupply)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.btnUpdate)
        Me.pnlBottom.Controls.Add(Me.btnInsert)
        Me.pnlBottom.Controls.Add(Me.btnCHistory)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnDelete)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 297)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(758, 34)
        Me.pnlBottom.TabIndex = 1
        '
        'lblSumSupply
        '
        Me.lblSumSupply.AutoSize = True
        Me.lblSumSupply.BackColor = System.Drawing.Color.Transparent
        Me.lblSumSupply.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSumSupply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSumSupply.Location = New System.Drawing.Point(204, 9)
        Me.lblSumSupply.Name = "lblSumSupply"
        Me.lblSumSupply.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSumSupply.Size = New System.Drawing.Size(84, 13)
        Me.lblSumSupply.TabIndex = 4
        Me.lblSumSupply.Text = "مجموع موجودی:"
        '
        'txtSum
        '
        Me.txtSum.BackColor = System.Drawing.SystemColors.Info
        Me.txtSum.ForeColor = System.Drawing.Color.Blue
        Me.txtSum.Location = New System.Drawing.Point(84, 6)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = True
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSum.Size = New System.Drawing.Size(114, 21)
        Me.txtSum.TabIndex = 5
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(580, 4)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(82, 23)
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "اصلاح صندوق"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsert.Location = New System.Drawing.Point(668, 4)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(82, 23)
        Me.btnInsert.TabIndex = 0
        Me.btnInsert.Text = "تعریف صندوق"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'btnCHistory
        '
        Me.btnCHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCHistory.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCHistory.Location = New System.Drawing.Point(489, 4)
        Me.btnCHistory.Name = "btnCHistory"
        Me.btnCHistory.Size = New System.Drawing.Size(85, 23)
        Me.btnCHistory.TabIndex = 3
        Me.btnCHistory.Text = "لیست موجودی"
        Me.btnCHistory.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.ForeColor = System.Drawing.Color.Red
        Me.btnDelete.Location = New System.Drawing.Point(410, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "حذف صندوق"
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Visible = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        dgvCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dgv.AlternatingRowsDefaultCellStyle = dgvCellStyle1
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.Code, Me.CName, Me.Amount, Me.Description, Me.ID})
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        dgvCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = dgvCellStyle2
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(758, 295)
        Me.dgv.TabIndex = 0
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
        Me.Code.HeaderText = "کد صندوق"
        Me.Code.Name = "Code"
        Me.Code.ReadOnly = True
        '
        'CName
        '
        Me.CName.HeaderText = "نام صندوق"
        Me.CName.Name = "CName"
        Me.CName.ReadOnly = True
        '
        'Amount
        '
        dgvCellStyle3.Format = "###,0.####"
        Me.Amount.DefaultCellStyle = dgvCellStyle3
        Me.Amount.HeaderText = "موجودی"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        '
        'Description
        '
        Me.Description.HeaderText = "توضیحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'ID
        '
        Me.ID.HeaderText = "سریال"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'frmCash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(758, 331)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.dgv)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmCash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "صندوق"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnCHistory As System.Windows.Forms.Button
    Friend WithEvents lblSumSupply As System.Windows.Forms.Label
    Friend WithEvents txtSum As System.Windows.Forms.TextBox
    Friend WithEvents RadifNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
