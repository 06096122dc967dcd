<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBenefit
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PtName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Benefit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.mskFDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.mskTDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.PtName, Me.Benefit, Me.Description, Me.ID})
        Me.dgv.Location = New System.Drawing.Point(0, 0)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(773, 291)
        Me.dgv.TabIndex = 0
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'PtName
        '
        Me.PtName.HeaderText = "بخش"
        Me.PtName.Name = "PtName"
        Me.PtName.ReadOnly = True
        '
        'Benefit
        '
        DataGridViewCellStyle2.Format = "###,0.##"
        Me.Benefit.DefaultCellStyle = DataGridViewCellStyle2
        Me.Benefit.HeaderText = "سود"
        Me.Benefit.Name = "Benefit"
        Me.Benefit.ReadOnly = True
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
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.mskFDate)
        Me.pnlBottom.Controls.Add(Me.mskTDate)
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.lblSum)
        Me.pnlBottom.Controls.Add(Me.txtSum)
        Me.pnlBottom.Controls.Add(Me.Label2)
        Me.pnlBottom.Controls.Add(Me.Label1)
        Me.pnlBottom.Controls.Add(Me.btnPrint)
        Me.pnlBottom.Controls.Add(Me.btnRefresh)
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 297)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(773, 53)
        Me.pnlBottom.TabIndex = 1
        '
        'mskFDate
        '
        Me.mskFDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskFDate.BackColor = System.Drawing.Color.White
        Me.mskFDate.BorderColor = System.Drawing.Color.Black
        Me.mskFDate.Button_PaletteColor = CType(10, ZalleNix.Utility.Controls.PaletteStyle.PaletteColor)
        Me.mskFDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskFDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskFDate.Day = 26
        Me.mskFDate.EmptyPersianDate = ""
        Me.mskFDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskFDate.Location = New System.Drawing.Point(499, 3)
        Me.mskFDate.Month = 2
        Me.mskFDate.Name = "mskFDate"
        Me.mskFDate.PersianDate = "1399/02/26"
        Me.mskFDate.SelectedDate = "1399/02/26"
        Me.mskFDate.ShowLongDateString = True
        Me.mskFDate.Size = New System.Drawing.Size(217, 21)
        Me.mskFDate.TabIndex = 1
        Me.mskFDate.Year = 1399
        '
        'mskTDate
        '
        Me.mskTDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskTDate.BackColor = System.Drawing.Color.White
        Me.mskTDate.BorderColor = System.Drawing.Color.Black
        Me.mskTDate.Button_PaletteColor = CType(10, ZalleNix.Utility.Controls.PaletteStyle.PaletteColor)
        Me.mskTDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskTDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskTDate.Day = 26
        Me.mskTDate.EmptyPersianDate = ""
        Me.mskTDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskTDate.Location = New System.Drawing.Point(499, 27)
        Me.mskTDate.Month = 2
        Me.mskTDate.Name = "mskTDate"
        Me.mskTDate.PersianDate = "1399/02/26"
        Me.mskTDate.SelectedDate = "1399/02/26"
        Me.mskTDate.ShowLongDateString = True
        Me.mskTDate.Size = New System.Drawing.Size(217, 21)
        Me.mskTDate.TabIndex = 2
        Me.mskTDate.Year = 1399
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(88, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ريال"
        '
        'lblSum
        '
        Me.lblSum.AutoSize = True
        Me.lblSum.BackColor = System.Drawing.Color.Transparent
        Me.lblSum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblSum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSum.Location = New System.Drawing.Point(275, 18)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSum.Size = New System.Drawing.Size(48, 13)
        Me.lblSum.TabIndex = 6
        Me.lblSum.Text = "سود کل:"
        '
        'txtSum
        '
        Me.txtSum.BackColor = System.Drawing.SystemColors.Info
        Me.txtSum.ForeColor = System.Drawing.Color.Blue
        Me.txtSum.Location = New System.Drawing.Point(118, 15)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = True
        Me.txtSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSum.Size = New System.Drawing.Size(151, 21)
        Me.txtSum.TabIndex = 7
        Me.txtSum.Text = "0"
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(722, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "تا"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(722, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "از تاریخ"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(333, 14)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(70, 23)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Tag = "Insert"
        Me.btnPrint.Text = "چاپ"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(409, 14)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(70, 23)
        Me.btnRefresh.TabIndex = 4
        Me.btnRefresh.Tag = "Insert"
        Me.btnRefresh.Text = "بازخوانی"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(7, 13)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmBenefit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(773, 350)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.pnlBottom)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.Name = "frmBenefit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "گزارش سود و زیان"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSum As System.Windows.Forms.Label
    Friend WithEvents txtSum As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents RadifNo As DataGridViewTextBoxColumn
    Friend WithEvents PtName As DataGridViewTextBoxColumn
    Friend WithEvents Benefit As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents mskFDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents mskTDate As ZalleNix.Utility.Controls.DatePicker
End Class
