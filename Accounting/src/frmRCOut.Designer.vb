<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRCOut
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
        Me.btnRCheque = New System.Windows.Forms.Button()
        Me.txtSum = New System.Windows.Forms.TextBox()
        Me.cboPName = New System.Windows.Forms.ComboBox()
        Me.lblPName = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblSum = New System.Windows.Forms.Label()
        Me.txtSanadID = New System.Windows.Forms.TextBox()
        Me.cboBabat = New System.Windows.Forms.ComboBox()
        Me.lblBabat = New System.Windows.Forms.Label()
        Me.lblSanadID = New System.Windows.Forms.Label()
        Me.txtORCID = New System.Windows.Forms.TextBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountOwner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Babat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.State = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OSanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OIDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OBabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ODescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ODID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkReturned = New System.Windows.Forms.CheckBox()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRCheque
        '
        Me.btnRCheque.Location = New System.Drawing.Point(282, 7)
        Me.btnRCheque.Name = "btnRCheque"
        Me.btnRCheque.Size = New System.Drawing.Size(75, 23)
        Me.btnRCheque.TabIndex = 1
        Me.btnRCheque.Text = "انتخاب چک"
        Me.btnRCheque.UseVisualStyleBackColor = True
        '
        'txtSum
        '
        Me.txtSum.BackColor = System.Drawing.SystemColors.Info
        Me.txtSum.ForeColor = System.Drawing.Color.Blue
        Me.txtSum.Location = New System.Drawing.Point(12, 249)
        Me.txtSum.Name = "txtSum"
        Me.txtSum.ReadOnly = True
        Me.txtSum.Size = New System.Drawing.Size(210, 21)
        Me.txtSum.TabIndex = 3
        Me.txtSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboPName
        '
        Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(555, 282)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPName.Size = New System.Drawing.Size(161, 21)
        Me.cboPName.TabIndex = 7
        '
        'lblPName
        '
        Me.lblPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPName.AutoSize = True
        Me.lblPName.Location = New System.Drawing.Point(722, 285)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(58, 13)
        Me.lblPName.TabIndex = 6
        Me.lblPName.Text = "نام شخص:"
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(517, 285)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDate.Size = New System.Drawing.Size(32, 13)
        Me.lblDate.TabIndex = 8
        Me.lblDate.Text = "تاریخ:"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(12, 311)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "انصراف"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(93, 311)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(336, 313)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(380, 21)
        Me.txtDescription.TabIndex = 19
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(727, 316)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDescription.Size = New System.Drawing.Size(51, 13)
        Me.lblDescription.TabIndex = 18
        Me.lblDescription.Text = "توضیحات:"
        '
        'lblSum
        '
        Me.lblSum.AutoSize = True
        Me.lblSum.Location = New System.Drawing.Point(228, 252)
        Me.lblSum.Name = "lblSum"
        Me.lblSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSum.Size = New System.Drawing.Size(31, 13)
        Me.lblSum.TabIndex = 6
        Me.lblSum.Text = "جمع:"
        '
        'txtSanadID
        '
        Me.txtSanadID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSanadID.Enabled = False
        Me.txtSanadID.Location = New System.Drawing.Point(12, 282)
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSanadID.Size = New System.Drawing.Size(59, 21)
        Me.txtSanadID.TabIndex = 25
        '
        'cboBabat
        '
        Me.cboBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBabat.Enabled = False
        Me.cboBabat.FormattingEnabled = True
        Me.cboBabat.Location = New System.Drawing.Point(139, 282)
        Me.cboBabat.Name = "cboBabat"
        Me.cboBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboBabat.Size = New System.Drawing.Size(111, 21)
        Me.cboBabat.TabIndex = 31
        '
        'lblBabat
        '
        Me.lblBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBabat.AutoSize = True
        Me.lblBabat.Location = New System.Drawing.Point(256, 285)
        Me.lblBabat.Name = "lblBabat"
        Me.lblBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBabat.Size = New System.Drawing.Size(30, 13)
        Me.lblBabat.TabIndex = 30
        Me.lblBabat.Text = "بابت:"
        '
        'lblSanadID
        '
        Me.lblSanadID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSanadID.AutoSize = True
        Me.lblSanadID.Location = New System.Drawing.Point(77, 285)
        Me.lblSanadID.Name = "lblSanadID"
        Me.lblSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSanadID.Size = New System.Drawing.Size(56, 13)
        Me.lblSanadID.TabIndex = 29
        Me.lblSanadID.Text = "طبق سند:"
        '
        'txtORCID
        '
        Me.txtORCID.Location = New System.Drawing.Point(12, 7)
        Me.txtORCID.Name = "txtORCID"
        Me.txtORCID.Size = New System.Drawing.Size(100, 21)
        Me.txtORCID.TabIndex = 33
        Me.txtORCID.Visible = False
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
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.SanadID, Me.SerialNo, Me.Amount, Me.IDate, Me.RDate, Me.BName, Me.AccountNo, Me.AccountOwner, Me.PID, Me.PName, Me.Babat, Me.State, Me.StateD, Me.BID, Me.Description, Me.DID, Me.OID, Me.OSanadID, Me.OIDate, Me.OPID, Me.OPName, Me.OBabat, Me.ODescription, Me.ODID, Me.ID})
        Me.dgv.Location = New System.Drawing.Point(0, 36)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(785, 207)
        Me.dgv.TabIndex = 34
        '
        'RadifNo
        '
        Me.RadifNo.HeaderText = "ردیف"
        Me.RadifNo.Name = "RadifNo"
        Me.RadifNo.ReadOnly = True
        Me.RadifNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.RadifNo.Width = 50
        '
        'SanadID
        '
        Me.SanadID.HeaderText = "سند"
        Me.SanadID.Name = "SanadID"
        Me.SanadID.ReadOnly = True
        '
        'SerialNo
        '
        Me.SerialNo.HeaderText = "شماره سریال"
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.ReadOnly = True
        '
        'Amount
        '
        DataGridViewCellStyle2.Format = "###,0.##"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle2
        Me.Amount.HeaderText = "مبلغ"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        '
        'IDate
        '
        Me.IDate.HeaderText = "تاریخ صدور"
        Me.IDate.Name = "IDate"
        Me.IDate.ReadOnly = True
        '
        'RDate
        '
        Me.RDate.HeaderText = "سر رسید"
        Me.RDate.Name = "RDate"
        Me.RDate.ReadOnly = True
        '
        'BName
        '
        Me.BName.HeaderText = "بانک"
        Me.BName.Name = "BName"
        Me.BName.ReadOnly = True
        '
        'AccountNo
        '
        Me.AccountNo.HeaderText = "شماره حساب"
        Me.AccountNo.Name = "AccountNo"
        Me.AccountNo.ReadOnly = True
        '
        'AccountOwner
        '
        Me.AccountOwner.HeaderText = "صاحب حساب"
        Me.AccountOwner.Name = "AccountOwner"
        Me.AccountOwner.ReadOnly = True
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
        Me.PName.HeaderText = "صاحب چک"
        Me.PName.Name = "PName"
        Me.PName.ReadOnly = True
        '
        'Babat
        '
        Me.Babat.HeaderText = "بابت"
        Me.Babat.Name = "Babat"
        Me.Babat.ReadOnly = True
        '
        'State
        '
        Me.State.HeaderText = "State"
        Me.State.Name = "State"
        Me.State.ReadOnly = True
        Me.State.Visible = False
        '
        'StateD
        '
        Me.StateD.HeaderText = "وضعیت"
        Me.StateD.Name = "StateD"
        Me.StateD.ReadOnly = True
        '
        'BID
        '
        Me.BID.HeaderText = "بانك دوم"
        Me.BID.Name = "BID"
        Me.BID.ReadOnly = True
        '
        'Description
        '
        Me.Description.DividerWidth = 2
        Me.Description.HeaderText = "توضیحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.Width = 70
        '
        'DID
        '
        Me.DID.HeaderText = "DID"
        Me.DID.Name = "DID"
        Me.DID.ReadOnly = True
        Me.DID.Visible = False
        '
        'OID
        '
        Me.OID.HeaderText = "OID"
        Me.OID.Name = "OID"
        Me.OID.ReadOnly = True
        Me.OID.Visible = False
        '
        'OSanadID
        '
        Me.OSanadID.HeaderText = "سند (خرج/پاس)"
        Me.OSanadID.Name = "OSanadID"
        Me.OSanadID.ReadOnly = True
        Me.OSanadID.Width = 120
        '
        'OIDate
        '
        Me.OIDate.HeaderText = "تاریخ دوم"
        Me.OIDate.Name = "OIDate"
        Me.OIDate.ReadOnly = True
        Me.OIDate.Width = 110
        '
        'OPID
        '
        Me.OPID.HeaderText = "OPID"
        Me.OPID.Name = "OPID"
        Me.OPID.ReadOnly = True
        Me.OPID.Visible = False
        '
        'OPName
        '
        Me.OPName.HeaderText = "نام دوم"
        Me.OPName.Name = "OPName"
        Me.OPName.ReadOnly = True
        '
        'OBabat
        '
        Me.OBabat.HeaderText = "بابت"
        Me.OBabat.Name = "OBabat"
        Me.OBabat.ReadOnly = True
        '
        'ODescription
        '
        Me.ODescription.HeaderText = "توضیحات"
        Me.ODescription.Name = "ODescription"
        Me.ODescription.ReadOnly = True
        '
        'ODID
        '
        Me.ODID.HeaderText = "ODID"
        Me.ODID.Name = "ODID"
        Me.ODID.ReadOnly = True
        Me.ODID.Visible = False
        '
        'ID
        '
        Me.ID.DividerWidth = 2
        Me.ID.HeaderText = "سریال"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 50
        '
        'chkReturned
        '
        Me.chkReturned.AutoSize = True
        Me.chkReturned.Location = New System.Drawing.Point(409, 7)
        Me.chkReturned.Name = "chkReturned"
        Me.chkReturned.Size = New System.Drawing.Size(87, 17)
        Me.chkReturned.TabIndex = 35
        Me.chkReturned.Text = "chkReturned"
        Me.chkReturned.UseVisualStyleBackColor = True
        Me.chkReturned.Visible = False
        '
        'mskIDate
        '
        Me.mskIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.Button_PaletteColor = ZalleNix.Utility.Controls.PaletteStyle.PaletteColor.Purple
        Me.mskIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskIDate.Day = 26
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.Location = New System.Drawing.Point(294, 282)
        Me.mskIDate.Month = 2
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.PersianDate = "1399/02/26"
        Me.mskIDate.ReadOnlyDate = True
        Me.mskIDate.SelectedDate = "1399/02/26"
        Me.mskIDate.ShowLongDateString = True
        Me.mskIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskIDate.TabIndex = 9
        Me.mskIDate.TabStop = False
        Me.mskIDate.Year = 1399
        '
        'frmRCOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 341)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.chkReturned)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.txtORCID)
        Me.Controls.Add(Me.cboBabat)
        Me.Controls.Add(Me.lblBabat)
        Me.Controls.Add(Me.lblSanadID)
        Me.Controls.Add(Me.txtSanadID)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.cboPName)
        Me.Controls.Add(Me.lblSum)
        Me.Controls.Add(Me.lblPName)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtSum)
        Me.Controls.Add(Me.btnRCheque)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmRCOut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "خرج چک"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents btnRCheque As System.Windows.Forms.Button
    Friend WithEvents txtSum As System.Windows.Forms.TextBox
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblSum As System.Windows.Forms.Label
    Friend WithEvents txtSanadID As System.Windows.Forms.TextBox
    Friend WithEvents cboBabat As System.Windows.Forms.ComboBox
    Friend WithEvents lblBabat As System.Windows.Forms.Label
    Friend WithEvents lblSanadID As System.Windows.Forms.Label
    Friend WithEvents txtORCID As System.Windows.Forms.TextBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents chkReturned As System.Windows.Forms.CheckBox
    Friend WithEvents RadifNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SanadID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountOwner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Babat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents State As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OSanadID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OIDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OPName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OBabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ODescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ODID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
End Class
