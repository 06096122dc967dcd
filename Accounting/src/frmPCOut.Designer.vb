<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPCOut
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.txtBHID = New System.Windows.Forms.TextBox()
        Me.chkReturned = New System.Windows.Forms.CheckBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.RadifNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Babat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.State = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.StateD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BBID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Returned = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OriginalChequeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OSanadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OIDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OPName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ODescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.cboPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPName.FormattingEnabled = True
        Me.cboPName.Location = New System.Drawing.Point(543, 282)
        Me.cboPName.Name = "cboPName"
        Me.cboPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPName.Size = New System.Drawing.Size(165, 21)
        Me.cboPName.TabIndex = 7
        '
        'lblPName
        '
        Me.lblPName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPName.AutoSize = True
        Me.lblPName.Location = New System.Drawing.Point(709, 286)
        Me.lblPName.Name = "lblPName"
        Me.lblPName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblPName.Size = New System.Drawing.Size(58, 13)
        Me.lblPName.TabIndex = 6
        Me.lblPName.Text = "نام شخص:"
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(505, 286)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDate.Size = New System.Drawing.Size(32, 13)
        Me.lblDate.TabIndex = 8
        Me.lblDate.Text = "تاریخ:"
        '
        'btnClose
        '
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
        Me.btnOK.Location = New System.Drawing.Point(93, 311)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "تایید"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(285, 313)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDescription.Size = New System.Drawing.Size(423, 21)
        Me.txtDescription.TabIndex = 19
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(714, 316)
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
        Me.txtSanadID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSanadID.Enabled = False
        Me.txtSanadID.Location = New System.Drawing.Point(12, 282)
        Me.txtSanadID.Name = "txtSanadID"
        Me.txtSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSanadID.Size = New System.Drawing.Size(59, 21)
        Me.txtSanadID.TabIndex = 25
        '
        'cboBabat
        '
        Me.cboBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBabat.Enabled = False
        Me.cboBabat.FormattingEnabled = True
        Me.cboBabat.Location = New System.Drawing.Point(133, 282)
        Me.cboBabat.Name = "cboBabat"
        Me.cboBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboBabat.Size = New System.Drawing.Size(111, 21)
        Me.cboBabat.TabIndex = 31
        '
        'lblBabat
        '
        Me.lblBabat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBabat.AutoSize = True
        Me.lblBabat.Location = New System.Drawing.Point(247, 286)
        Me.lblBabat.Name = "lblBabat"
        Me.lblBabat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBabat.Size = New System.Drawing.Size(30, 13)
        Me.lblBabat.TabIndex = 30
        Me.lblBabat.Text = "بابت:"
        '
        'lblSanadID
        '
        Me.lblSanadID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSanadID.AutoSize = True
        Me.lblSanadID.Location = New System.Drawing.Point(74, 286)
        Me.lblSanadID.Name = "lblSanadID"
        Me.lblSanadID.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSanadID.Size = New System.Drawing.Size(56, 13)
        Me.lblSanadID.TabIndex = 29
        Me.lblSanadID.Text = "طبق سند:"
        '
        'txtBHID
        '
        Me.txtBHID.Location = New System.Drawing.Point(12, 7)
        Me.txtBHID.Name = "txtBHID"
        Me.txtBHID.Size = New System.Drawing.Size(100, 21)
        Me.txtBHID.TabIndex = 33
        Me.txtBHID.Visible = False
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
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RadifNo, Me.SanadID, Me.SerialNo, Me.Amount, Me.IDate, Me.RDate, Me.PID, Me.PName, Me.BID, Me.BName, Me.DID, Me.Babat, Me.State, Me.StateD, Me.BBID, Me.Comment, Me.Description, Me.Returned, Me.OriginalChequeID, Me.OSanadID, Me.OIDate, Me.OPID, Me.OPName, Me.ODescription, Me.ID})
        Me.dgv.Location = New System.Drawing.Point(-1, 36)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(771, 207)
        Me.dgv.TabIndex = 36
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
        DataGridViewCellStyle3.Format = "###,0.##"
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle3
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
        'PID
        '
        Me.PID.HeaderText = "PID"
        Me.PID.Name = "PID"
        Me.PID.ReadOnly = True
        Me.PID.Visible = False
        '
        'PName
        '
        Me.PName.HeaderText = "گیرنده چک"
        Me.PName.Name = "PName"
        Me.PName.ReadOnly = True
        '
        'BID
        '
        Me.BID.HeaderText = "BID"
        Me.BID.Name = "BID"
        Me.BID.ReadOnly = True
        Me.BID.Visible = False
        '
        'BName
        '
        Me.BName.HeaderText = "بانک"
        Me.BName.Name = "BName"
        Me.BName.ReadOnly = True
        '
        'DID
        '
        Me.DID.HeaderText = "DID"
        Me.DID.Name = "DID"
        Me.DID.ReadOnly = True
        Me.DID.Visible = False
        '
        'Babat
        '
        Me.Babat.HeaderText = "بابت"
        Me.Babat.Name = "Babat"
        Me.Babat.ReadOnly = True
        '
        'State
        '
        Me.State.HeaderText = "سند بانکی"
        Me.State.Name = "State"
        Me.State.ReadOnly = True
        Me.State.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.State.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'StateD
        '
        Me.StateD.HeaderText = "وضعیت"
        Me.StateD.Name = "StateD"
        Me.StateD.ReadOnly = True
        '
        'BBID
        '
        Me.BBID.HeaderText = "BBID"
        Me.BBID.Name = "BBID"
        Me.BBID.ReadOnly = True
        Me.BBID.Visible = False
        '
        'Comment
        '
        Me.Comment.HeaderText = "دروجه / بابت"
        Me.Comment.Name = "Comment"
        Me.Comment.ReadOnly = True
        '
        'Description
        '
        Me.Description.HeaderText = "توضیحات"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.Width = 70
        '
        'Returned
        '
        Me.Returned.DividerWidth = 2
        Me.Returned.HeaderText = "چک مرجوعی"
        Me.Returned.Name = "Returned"
        Me.Returned.ReadOnly = True
        '
        'OriginalChequeID
        '
        Me.OriginalChequeID.HeaderText = "OriginalChequeID"
        Me.OriginalChequeID.Name = "OriginalChequeID"
        Me.OriginalChequeID.ReadOnly = True
        Me.OriginalChequeID.Visible = False
        '
        'OSanadID
        '
        Me.OSanadID.HeaderText = "سند (پاس)"
        Me.OSanadID.Name = "OSanadID"
        Me.OSanadID.ReadOnly = True
        '
        'OIDate
        '
        Me.OIDate.HeaderText = "تاریخ دوم"
        Me.OIDate.Name = "OIDate"
        Me.OIDate.ReadOnly = True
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
        Me.OPName.HeaderText = "شخص دوم"
        Me.OPName.Name = "OPName"
        Me.OPName.ReadOnly = True
        '
        'ODescription
        '
        Me.ODescription.HeaderText = "توضیحات"
        Me.ODescription.Name = "ODescription"
        Me.ODescription.ReadOnly = True
        '
        'ID
        '
        Me.ID.HeaderText = "سریال"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 50
        '
        'mskIDate
        '
        Me.mskIDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskIDate.BackColor = System.Drawing.Color.White
        Me.mskIDate.BorderColor = System.Drawing.Color.Black
        Me.mskIDate.Button_PaletteColor = CType(10, ZalleNix.Utility.Controls.PaletteStyle.PaletteColor)
        Me.mskIDate.Button_TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskIDate.DateTime = New Date(2020, 5, 15, 0, 0, 0, 0)
        Me.mskIDate.Day = 26
        Me.mskIDate.EmptyPersianDate = ""
        Me.mskIDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.mskIDate.Location = New System.Drawing.Point(285, 282)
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
        'frmPCOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 341)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.chkReturned)
        Me.Controls.Add(Me.txtBHID)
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
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmPCOut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "مرجوع چک پرداختی"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRCheque As Button
    Friend WithEvents txtSum As TextBox
    Friend WithEvents cboPName As ComboBox
    Friend WithEvents lblPName As Label
    Friend WithEvents lblDate As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents txtDescription As TextBox
    Friend WithEvents lblDescription As Label
    Friend WithEvents lblSum As Label
    Friend WithEvents txtSanadID As TextBox
    Friend WithEvents cboBabat As ComboBox
    Friend WithEvents lblBabat As Label
    Friend WithEvents lblSanadID As Label
    Friend WithEvents txtBHID As TextBox
    Friend WithEvents chkReturned As CheckBox
    Friend WithEvents dgv As DataGridView
    Friend WithEvents RadifNo As DataGridViewTextBoxColumn
    Friend WithEvents SanadID As DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents IDate As DataGridViewTextBoxColumn
    Friend WithEvents RDate As DataGridViewTextBoxColumn
    Friend WithEvents PID As DataGridViewTextBoxColumn
    Friend WithEvents PName As DataGridViewTextBoxColumn
    Friend WithEvents BID As DataGridViewTextBoxColumn
    Friend WithEvents BName As DataGridViewTextBoxColumn
    Friend WithEvents DID As DataGridViewTextBoxColumn
    Friend WithEvents Babat As DataGridViewTextBoxColumn
    Friend WithEvents State As DataGridViewCheckBoxColumn
    Friend WithEvents StateD As DataGridViewTextBoxColumn
    Friend WithEvents BBID As DataGridViewTextBoxColumn
    Friend WithEvents Comment As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents Returned As DataGridViewCheckBoxColumn
    Friend WithEvents OriginalChequeID As DataGridViewTextBoxColumn
    Friend WithEvents OSanadID As DataGridViewTextBoxColumn
    Friend WithEvents OIDate As DataGridViewTextBoxColumn
    Friend WithEvents OPID As DataGridViewTextBoxColumn
    Friend WithEvents OPName As DataGridViewTextBoxColumn
    Friend WithEvents ODescription As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
End Class
