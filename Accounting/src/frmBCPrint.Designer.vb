<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBCPrint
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
        Me.cboGName = New System.Windows.Forms.ComboBox
        Me.lblGName = New System.Windows.Forms.Label
        Me.txtBelow = New System.Windows.Forms.TextBox
        Me.txtAbove = New System.Windows.Forms.TextBox
        Me.lblBelow = New System.Windows.Forms.Label
        Me.lblAbove = New System.Windows.Forms.Label
        Me.btnAddRow = New System.Windows.Forms.Button
        Me.btnRemoveRow = New System.Windows.Forms.Button
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.GName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prop6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RFiForoosh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tedad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Above = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Below = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.txtTedad = New System.Windows.Forms.TextBox
        Me.lblTedad = New System.Windows.Forms.Label
        Me.cboFi = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlProp5 = New System.Windows.Forms.Panel
        Me.cboProp5 = New System.Windows.Forms.ComboBox
        Me.lblProp5 = New System.Windows.Forms.Label
        Me.pnlProp2 = New System.Windows.Forms.Panel
        Me.cboProp2 = New System.Windows.Forms.ComboBox
        Me.lblProp2 = New System.Windows.Forms.Label
        Me.pnlProp1 = New System.Windows.Forms.Panel
        Me.cboProp1 = New System.Windows.Forms.ComboBox
        Me.lblProp1 = New System.Windows.Forms.Label
        Me.pnlProp3 = New System.Windows.Forms.Panel
        Me.cboProp3 = New System.Windows.Forms.ComboBox
        Me.lblProp3 = New System.Windows.Forms.Label
        Me.pnlProp4 = New System.Windows.Forms.Panel
        Me.cboProp4 = New System.Windows.Forms.ComboBox
        Me.lblProp4 = New System.Windows.Forms.Label
        Me.pnlProp6 = New System.Windows.Forms.Panel
        Me.cboProp6 = New System.Windows.Forms.ComboBox
        Me.lblProp6 = New System.Windows.Forms.Label
        Me.txtGID = New System.Windows.Forms.TextBox
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.pnlProp5.SuspendLayout()
        Me.pnlProp2.SuspendLayout()
        Me.pnlProp1.SuspendLayout()
        Me.pnlProp3.SuspendLayout()
        Me.pnlProp4.SuspendLayout()
        Me.pnlProp6.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboGName
        '
        Me.cboGName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGName.FormattingEnabled = True
        Me.cboGName.Location = New System.Drawing.Point(187, 12)
        Me.cboGName.Name = "cboGName"
        Me.cboGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboGName.Size = New System.Drawing.Size(304, 21)
        Me.cboGName.TabIndex = 1
        '
        'lblGName
        '
        Me.lblGName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGName.AutoSize = True
        Me.lblGName.Location = New System.Drawing.Point(497, 15)
        Me.lblGName.Name = "lblGName"
        Me.lblGName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblGName.Size = New System.Drawing.Size(42, 13)
        Me.lblGName.TabIndex = 0
        Me.lblGName.Text = "نام کالا:"
        '
        'txtBelow
        '
        Me.txtBelow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBelow.Location = New System.Drawing.Point(12, 65)
        Me.txtBelow.Name = "txtBelow"
        Me.txtBelow.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtBelow.Size = New System.Drawing.Size(442, 21)
        Me.txtBelow.TabIndex = 13
        '
        'txtAbove
        '
        Me.txtAbove.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAbove.Location = New System.Drawing.Point(12, 38)
        Me.txtAbove.Name = "txtAbove"
        Me.txtAbove.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAbove.Size = New System.Drawing.Size(442, 21)
        Me.txtAbove.TabIndex = 11
        '
        'lblBelow
        '
        Me.lblBelow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBelow.AutoSize = True
        Me.lblBelow.Location = New System.Drawing.Point(471, 68)
        Me.lblBelow.Name = "lblBelow"
        Me.lblBelow.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblBelow.Size = New System.Drawing.Size(68, 13)
        Me.lblBelow.TabIndex = 12
        Me.lblBelow.Text = "متن زیر بارکد:"
        '
        'lblAbove
        '
        Me.lblAbove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbove.AutoSize = True
        Me.lblAbove.Location = New System.Drawing.Point(460, 41)
        Me.lblAbove.Name = "lblAbove"
        Me.lblAbove.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAbove.Size = New System.Drawing.Size(79, 13)
        Me.lblAbove.TabIndex = 10
        Me.lblAbove.Text = "متن بالای بارکد:"
        '
        'btnAddRow
        '
        Me.btnAddRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddRow.Location = New System.Drawing.Point(93, 92)
        Me.btnAddRow.Name = "btnAddRow"
        Me.btnAddRow.Size = New System.Drawing.Size(75, 23)
        Me.btnAddRow.TabIndex = 16
        Me.btnAddRow.Text = "ثبت ردیف"
        Me.btnAddRow.UseVisualStyleBackColor = True
        '
        'btnRemoveRow
        '
        Me.btnRemoveRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemoveRow.ForeColor = System.Drawing.Color.Red
        Me.btnRemoveRow.Location = New System.Drawing.Point(12, 92)
        Me.btnRemoveRow.Name = "btnRemoveRow"
        Me.btnRemoveRow.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveRow.TabIndex = 17
        Me.btnRemoveRow.Text = "حذف ردیف"
        Me.btnRemoveRow.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GName, Me.Prop1, Me.Prop2, Me.Prop3, Me.Prop4, Me.Prop5, Me.Prop6, Me.ID, Me.RFiForoosh, Me.Tedad, Me.Above, Me.Below})
        Me.dgv.Location = New System.Drawing.Point(1, 123)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(544, 131)
        Me.dgv.TabIndex = 18
        '
        'GName
        '
        Me.GName.HeaderText = "نام کالا"
        Me.GName.Name = "GName"
        Me.GName.ReadOnly = True
        '
        'Prop1
        '
        Me.Prop1.HeaderText = "Prop1"
        Me.Prop1.Name = "Prop1"
        Me.Prop1.ReadOnly = True
        Me.Prop1.Visible = False
        '
        'Prop2
        '
        Me.Prop2.HeaderText = "Prop2"
        Me.Prop2.Name = "Prop2"
        Me.Prop2.ReadOnly = True
        Me.Prop2.Visible = False
        '
        'Prop3
        '
        Me.Prop3.HeaderText = "Prop3"
        Me.Prop3.Name = "Prop3"
        Me.Prop3.ReadOnly = True
        Me.Prop3.Visible = False
        '
        'Prop4
        '
        Me.Prop4.HeaderText = "Prop4"
        Me.Prop4.Name = "Prop4"
        Me.Prop4.ReadOnly = True
        Me.Prop4.Visible = False
        '
        'Prop5
        '
        Me.Prop5.HeaderText = "Prop5"
        Me.Prop5.Name = "Prop5"
        Me.Prop5.ReadOnly = True
        Me.Prop5.Visible = False
        '
        'Prop6
        '
        Me.Prop6.HeaderText = "Prop6"
        Me.Prop6.Name = "Prop6"
        Me.Prop6.ReadOnly = True
        Me.Prop6.Visible = False
        '
        'ID
        '
        Me.ID.HeaderText = "كد كالا"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'RFiForoosh
        '
        Me.RFiForoosh.HeaderText = "في فروش"
        Me.RFiForoosh.Name = "RFiForoosh"
        Me.RFiForoosh.ReadOnly = True
        '
        'Tedad
        '
        Me.Tedad.HeaderText = "تعداد"
        Me.Tedad.Name = "Tedad"
        Me.Tedad.ReadOnly = True
        Me.Tedad.Width = 70
        '
        'Above
        '
        Me.Above.HeaderText = "متن بالای بارکد"
        Me.Above.Name = "Above"
        Me.Above.ReadOnly = True
        '
        'Below
        '
        Me.Below.HeaderText = "متن زیر بارکد"
        Me.Below.Name = "Below"
        Me.Below.ReadOnly = True
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Controls.Add(Me.btnPrint)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 256)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(545, 34)
        Me.pnlBottom.TabIndex = 19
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
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(88, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(82, 23)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "چاپ"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'txtTedad
        '
        Me.txtTedad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTedad.Location = New System.Drawing.Point(358, 92)
        Me.txtTedad.Name = "txtTedad"
        Me.txtTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTedad.Size = New System.Drawing.Size(96, 21)
        Me.txtTedad.TabIndex = 15
        '
        'lblTedad
        '
        Me.lblTedad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTedad.AutoSize = True
        Me.lblTedad.Location = New System.Drawing.Point(477, 95)
        Me.lblTedad.Name = "lblTedad"
        Me.lblTedad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTedad.Size = New System.Drawing.Size(56, 13)
        Me.lblTedad.TabIndex = 14
        Me.lblTedad.Text = "تعداد چاپ:"
        '
        'cboFi
        '
        Me.cboFi.FormattingEnabled = True
        Me.cboFi.Location = New System.Drawing.Point(12, 12)
        Me.cboFi.Name = "cboFi"
        Me.cboFi.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboFi.Size = New System.Drawing.Size(105, 21)
        Me.cboFi.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(123, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "في فروش:"
        '
        'pnlProp5
        '
        Me.pnlProp5.Controls.Add(Me.cboProp5)
        Me.pnlProp5.Controls.Add(Me.lblProp5)
        Me.pnlProp5.Location = New System.Drawing.Point(255, 103)
        Me.pnlProp5.Name = "pnlProp5"
        Me.pnlProp5.Size = New System.Drawing.Size(242, 32)
        Me.pnlProp5.TabIndex = 8
        Me.pnlProp5.Visible = False
        '
        'cboProp5
        '
        Me.cboProp5.FormattingEnabled = True
        Me.cboProp5.Location = New System.Drawing.Point(6, 5)
        Me.cboProp5.Name = "cboProp5"
        Me.cboProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp5.Size = New System.Drawing.Size(154, 21)
        Me.cboProp5.TabIndex = 1
        '
        'lblProp5
        '
        Me.lblProp5.AutoSize = True
        Me.lblProp5.Location = New System.Drawing.Point(160, 8)
        Me.lblProp5.Name = "lblProp5"
        Me.lblProp5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp5.Size = New System.Drawing.Size(35, 13)
        Me.lblProp5.TabIndex = 0
        Me.lblProp5.Text = "Prop5"
        Me.lblProp5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlProp2
        '
        Me.pnlProp2.Controls.Add(Me.cboProp2)
        Me.pnlProp2.Controls.Add(Me.lblProp2)
        Me.pnlProp2.Location = New System.Drawing.Point(12, 39)
        Me.pnlProp2.Name = "pnlProp2"
        Me.pnlProp2.Size = New System.Drawing.Size(242, 32)
        Me.pnlProp2.TabIndex = 5
        Me.pnlProp2.Visible = False
        '
        'cboProp2
        '
        Me.cboProp2.FormattingEnabled = True
        Me.cboProp2.Location = New System.Drawing.Point(5, 5)
        Me.cboProp2.Name = "cboProp2"
        Me.cboProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp2.Size = New System.Drawing.Size(154, 21)
        Me.cboProp2.TabIndex = 1
        '
        'lblProp2
        '
        Me.lblProp2.AutoSize = True
        Me.lblProp2.Location = New System.Drawing.Point(159, 8)
        Me.lblProp2.Name = "lblProp2"
        Me.lblProp2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp2.Size = New System.Drawing.Size(35, 13)
        Me.lblProp2.TabIndex = 0
        Me.lblProp2.Text = "Prop2"
        Me.lblProp2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlProp1
        '
        Me.pnlProp1.Controls.Add(Me.cboProp1)
        Me.pnlProp1.Controls.Add(Me.lblProp1)
        Me.pnlProp1.Location = New System.Drawing.Point(255, 39)
        Me.pnlProp1.Name = "pnlProp1"
        Me.pnlProp1.Size = New System.Drawing.Size(242, 32)
        Me.pnlProp1.TabIndex = 4
        Me.pnlProp1.Visible = False
        '
        'cboProp1
        '
        Me.cboProp1.FormattingEnabled = True
        Me.cboProp1.Location = New System.Drawing.Point(6, 5)
        Me.cboProp1.Name = "cboProp1"
        Me.cboProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp1.Size = New System.Drawing.Size(154, 21)
        Me.cboProp1.TabIndex = 1
        '
        'lblProp1
        '
        Me.lblProp1.AutoSize = True
        Me.lblProp1.Location = New System.Drawing.Point(160, 8)
        Me.lblProp1.Name = "lblProp1"
        Me.lblProp1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp1.Size = New System.Drawing.Size(35, 13)
        Me.lblProp1.TabIndex = 0
        Me.lblProp1.Text = "Prop1"
        Me.lblProp1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlProp3
        '
        Me.pnlProp3.Controls.Add(Me.cboProp3)
        Me.pnlProp3.Controls.Add(Me.lblProp3)
        Me.pnlProp3.Location = New System.Drawing.Point(255, 71)
        Me.pnlProp3.Name = "pnlProp3"
        Me.pnlProp3.Size = New System.Drawing.Size(242, 32)
        Me.pnlProp3.TabIndex = 6
        Me.pnlProp3.Visible = False
        '
        'cboProp3
        '
        Me.cboProp3.FormattingEnabled = True
        Me.cboProp3.Location = New System.Drawing.Point(6, 5)
        Me.cboProp3.Name = "cboProp3"
        Me.cboProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp3.Size = New System.Drawing.Size(154, 21)
        Me.cboProp3.TabIndex = 1
        '
        'lblProp3
        '
        Me.lblProp3.AutoSize = True
        Me.lblProp3.Location = New System.Drawing.Point(160, 8)
        Me.lblProp3.Name = "lblProp3"
        Me.lblProp3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp3.Size = New System.Drawing.Size(35, 13)
        Me.lblProp3.TabIndex = 0
        Me.lblProp3.Text = "Prop3"
        Me.lblProp3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlProp4
        '
        Me.pnlProp4.Controls.Add(Me.cboProp4)
        Me.pnlProp4.Controls.Add(Me.lblProp4)
        Me.pnlProp4.Location = New System.Drawing.Point(12, 71)
        Me.pnlProp4.Name = "pnlProp4"
        Me.pnlProp4.Size = New System.Drawing.Size(242, 32)
        Me.pnlProp4.TabIndex = 7
        Me.pnlProp4.Visible = False
        '
        'cboProp4
        '
        Me.cboProp4.FormattingEnabled = True
        Me.cboProp4.Location = New System.Drawing.Point(5, 5)
        Me.cboProp4.Name = "cboProp4"
        Me.cboProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp4.Size = New System.Drawing.Size(154, 21)
        Me.cboProp4.TabIndex = 1
        '
        'lblProp4
        '
        Me.lblProp4.AutoSize = True
        Me.lblProp4.Location = New System.Drawing.Point(159, 8)
        Me.lblProp4.Name = "lblProp4"
        Me.lblProp4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp4.Size = New System.Drawing.Size(35, 13)
        Me.lblProp4.TabIndex = 0
        Me.lblProp4.Text = "Prop4"
        Me.lblProp4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlProp6
        '
        Me.pnlProp6.Controls.Add(Me.cboProp6)
        Me.pnlProp6.Controls.Add(Me.lblProp6)
        Me.pnlProp6.Location = New System.Drawing.Point(12, 103)
        Me.pnlProp6.Name = "pnlProp6"
        Me.pnlProp6.Size = New System.Drawing.Size(242, 32)
        Me.pnlProp6.TabIndex = 9
        Me.pnlProp6.Visible = False
        '
        'cboProp6
        '
        Me.cboProp6.FormattingEnabled = True
        Me.cboProp6.Location = New System.Drawing.Point(5, 5)
        Me.cboProp6.Name = "cboProp6"
        Me.cboProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboProp6.Size = New System.Drawing.Size(154, 21)
        Me.cboProp6.TabIndex = 1
        '
        'lblProp6
        '
        Me.lblProp6.AutoSize = True
        Me.lblProp6.Location = New System.Drawing.Point(159, 8)
        Me.lblProp6.Name = "lblProp6"
        Me.lblProp6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblProp6.Size = New System.Drawing.Size(35, 13)
        Me.lblProp6.TabIndex = 0
        Me.lblProp6.Text = "Prop6"
        Me.lblProp6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtGID
        '
        Me.txtGID.Location = New System.Drawing.Point(397, 0)
        Me.txtGID.Name = "txtGID"
        Me.txtGID.Size = New System.Drawing.Size(100, 21)
        Me.txtGID.TabIndex = 20
        Me.txtGID.Visible = False
        '
        'frmBCPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 290)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnRemoveRow)
        Me.Controls.Add(Me.btnAddRow)
        Me.Controls.Add(Me.lblTedad)
        Me.Controls.Add(Me.lblAbove)
        Me.Controls.Add(Me.lblBelow)
        Me.Controls.Add(Me.txtTedad)
        Me.Controls.Add(Me.txtAbove)
        Me.Controls.Add(Me.txtBelow)
        Me.Controls.Add(Me.lblGName)
        Me.Controls.Add(Me.cboGName)
        Me.Controls.Add(Me.pnlProp5)
        Me.Controls.Add(Me.pnlProp2)
        Me.Controls.Add(Me.pnlProp1)
        Me.Controls.Add(Me.pnlProp3)
        Me.Controls.Add(Me.pnlProp4)
        Me.Controls.Add(Me.pnlProp6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboFi)
        Me.Controls.Add(Me.txtGID)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmBCPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "چاپ بارکد"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboGName As System.Windows.Forms.ComboBox
    Friend WithEvents lblGName As System.Windows.Forms.Label
    Friend WithEvents txtBelow As System.Windows.Forms.TextBox
    Friend WithEvents txtAbove As System.Windows.Forms.TextBox
    Friend WithEvents lblBelow As System.Windows.Forms.Label
    Friend WithEvents lblAbove As System.Windows.Forms.Label
    Friend WithEvents btnAddRow As System.Windows.Forms.Button
    Friend WithEvents btnRemoveRow As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtTedad As System.Windows.Forms.TextBox
    Friend WithEvents lblTedad As System.Windows.Forms.Label
    Friend WithEvents cboFi As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlProp5 As System.Windows.Forms.Panel
    Friend WithEvents cboProp5 As System.Windows.Forms.ComboBox
    Friend WithEvents lblProp5 As System.Windows.Forms.Label
    Friend WithEvents pnlProp2 As System.Windows.Forms.Panel
    Friend WithEvents cboProp2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblProp2 As System.Windows.Forms.Label
    Friend WithEvents pnlProp1 As System.Windows.Forms.Panel
    Friend WithEvents cboProp1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblProp1 As System.Windows.Forms.Label
    Friend WithEvents pnlProp3 As System.Windows.Forms.Panel
    Friend WithEvents cboProp3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblProp3 As System.Windows.Forms.Label
    Friend WithEvents pnlProp4 As System.Windows.Forms.Panel
    Friend WithEvents cboProp4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblProp4 As System.Windows.Forms.Label
    Friend WithEvents pnlProp6 As System.Windows.Forms.Panel
    Friend WithEvents cboProp6 As System.Windows.Forms.ComboBox
    Friend WithEvents lblProp6 As System.Windows.Forms.Label
    Friend WithEvents txtGID As System.Windows.Forms.TextBox
    Friend WithEvents GName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prop6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RFiForoosh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tedad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Above As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Below As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
