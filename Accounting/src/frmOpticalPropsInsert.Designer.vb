<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpticalPropsInsert
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtColorPercentage = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.rdbFullColor = New System.Windows.Forms.RadioButton()
        Me.rdbGradual = New System.Windows.Forms.RadioButton()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnPath = New System.Windows.Forms.Button()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.pbxPrescription = New System.Windows.Forms.PictureBox()
        Me.RemovePrescription = New System.Windows.Forms.Button()
        Me.gbxRight = New System.Windows.Forms.GroupBox()
        Me.tlpRight = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPrismBase = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.txtDistanceIPD = New System.Windows.Forms.TextBox()
        Me.txtNearIPD = New System.Windows.Forms.TextBox()
        Me.txtPRISM = New System.Windows.Forms.TextBox()
        Me.cboSPH = New System.Windows.Forms.ComboBox()
        Me.cboCYL = New System.Windows.Forms.ComboBox()
        Me.cboAXIS = New System.Windows.Forms.ComboBox()
        Me.cboADD = New System.Windows.Forms.ComboBox()
        Me.gbxLeft = New System.Windows.Forms.GroupBox()
        Me.tlpLeft = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPrismBaseL = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtHeightL = New System.Windows.Forms.TextBox()
        Me.txtDistanceIPDL = New System.Windows.Forms.TextBox()
        Me.txtNearIPDL = New System.Windows.Forms.TextBox()
        Me.txtPRISML = New System.Windows.Forms.TextBox()
        Me.cboSPHL = New System.Windows.Forms.ComboBox()
        Me.cboCYLL = New System.Windows.Forms.ComboBox()
        Me.cboAXISL = New System.Windows.Forms.ComboBox()
        Me.cboADDL = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.mskIDate = New ZalleNix.Utility.Controls.DatePicker()
        Me.pnlBottom.SuspendLayout()
        CType(Me.pbxPrescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxRight.SuspendLayout()
        Me.tlpRight.SuspendLayout()
        Me.gbxLeft.SuspendLayout()
        Me.tlpLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Date"
        '
        'txtColorPercentage
        '
        Me.txtColorPercentage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtColorPercentage.Location = New System.Drawing.Point(294, 5)
        Me.txtColorPercentage.MaxLength = 30
        Me.txtColorPercentage.Name = "txtColorPercentage"
        Me.txtColorPercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtColorPercentage.Size = New System.Drawing.Size(82, 21)
        Me.txtColorPercentage.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(198, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Color Percentage"
        '
        'rdbFullColor
        '
        Me.rdbFullColor.AutoSize = True
        Me.rdbFullColor.Location = New System.Drawing.Point(55, 6)
        Me.rdbFullColor.Name = "rdbFullColor"
        Me.rdbFullColor.Size = New System.Drawing.Size(69, 17)
        Me.rdbFullColor.TabIndex = 1
        Me.rdbFullColor.TabStop = True
        Me.rdbFullColor.Text = "Full Color"
        Me.rdbFullColor.UseVisualStyleBackColor = True
        '
        'rdbGradual
        '
        Me.rdbGradual.AutoSize = True
        Me.rdbGradual.Location = New System.Drawing.Point(130, 6)
        Me.rdbGradual.Name = "rdbGradual"
        Me.rdbGradual.Size = New System.Drawing.Size(62, 17)
        Me.rdbGradual.TabIndex = 2
        Me.rdbGradual.TabStop = True
        Me.rdbGradual.Text = "Gradual"
        Me.rdbGradual.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottom.Controls.Add(Me.Label13)
        Me.pnlBottom.Controls.Add(Me.rdbFullColor)
        Me.pnlBottom.Controls.Add(Me.txtColorPercentage)
        Me.pnlBottom.Controls.Add(Me.rdbGradual)
        Me.pnlBottom.Controls.Add(Me.Label12)
        Me.pnlBottom.Location = New System.Drawing.Point(9, 239)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(387, 35)
        Me.pnlBottom.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Tint -->"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.Location = New System.Drawing.Point(549, 243)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(630, 243)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnPath
        '
        Me.btnPath.BackColor = System.Drawing.SystemColors.Window
        Me.btnPath.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPath.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPath.Location = New System.Drawing.Point(281, 27)
        Me.btnPath.Name = "btnPath"
        Me.btnPath.Size = New System.Drawing.Size(29, 21)
        Me.btnPath.TabIndex = 2
        Me.btnPath.Text = "..."
        Me.btnPath.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPath.UseVisualStyleBackColor = False
        '
        'txtPath
        '
        Me.txtPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtPath.Location = New System.Drawing.Point(309, 27)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        Me.txtPath.Size = New System.Drawing.Size(396, 21)
        Me.txtPath.TabIndex = 9
        '
        'pbxPrescription
        '
        Me.pbxPrescription.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbxPrescription.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbxPrescription.Location = New System.Drawing.Point(0, 285)
        Me.pbxPrescription.Name = "pbxPrescription"
        Me.pbxPrescription.Size = New System.Drawing.Size(718, 237)
        Me.pbxPrescription.TabIndex = 10
        Me.pbxPrescription.TabStop = False
        '
        'RemovePrescription
        '
        Me.RemovePrescription.ForeColor = System.Drawing.Color.Red
        Me.RemovePrescription.Location = New System.Drawing.Point(440, 242)
        Me.RemovePrescription.Name = "RemovePrescription"
        Me.RemovePrescription.Size = New System.Drawing.Size(101, 24)
        Me.RemovePrescription.TabIndex = 6
        Me.RemovePrescription.Text = "Delete Image"
        Me.RemovePrescription.UseVisualStyleBackColor = True
        '
        'gbxRight
        '
        Me.gbxRight.Controls.Add(Me.tlpRight)
        Me.gbxRight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxRight.Location = New System.Drawing.Point(9, 54)
        Me.gbxRight.Name = "gbxRight"
        Me.gbxRight.Size = New System.Drawing.Size(706, 84)
        Me.gbxRight.TabIndex = 3
        Me.gbxRight.TabStop = False
        Me.gbxRight.Text = "Right"
        '
        'tlpRight
        '
        Me.tlpRight.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpRight.ColumnCount = 9
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpRight.Controls.Add(Me.txtPrismBase, 8, 1)
        Me.tlpRight.Controls.Add(Me.Label11, 8, 0)
        Me.tlpRight.Controls.Add(Me.Label3, 0, 0)
        Me.tlpRight.Controls.Add(Me.Label4, 1, 0)
        Me.tlpRight.Controls.Add(Me.Label9, 6, 0)
        Me.tlpRight.Controls.Add(Me.Label10, 7, 0)
        Me.tlpRight.Controls.Add(Me.Label8, 5, 0)
        Me.tlpRight.Controls.Add(Me.Label5, 2, 0)
        Me.tlpRight.Controls.Add(Me.Label7, 4, 0)
        Me.tlpRight.Controls.Add(Me.Label6, 3, 0)
        Me.tlpRight.Controls.Add(Me.txtHeight, 4, 1)
        Me.tlpRight.Controls.Add(Me.txtDistanceIPD, 5, 1)
        Me.tlpRight.Controls.Add(Me.txtNearIPD, 6, 1)
        Me.tlpRight.Controls.Add(Me.txtPRISM, 7, 1)
        Me.tlpRight.Controls.Add(Me.cboSPH, 0, 1)
        Me.tlpRight.Controls.Add(Me.cboCYL, 1, 1)
        Me.tlpRight.Controls.Add(Me.cboAXIS, 2, 1)
        Me.tlpRight.Controls.Add(Me.cboADD, 3, 1)
        Me.tlpRight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.tlpRight.Location = New System.Drawing.Point(10, 20)
        Me.tlpRight.Name = "tlpRight"
        Me.tlpRight.RowCount = 2
        Me.tlpRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tlpRight.Size = New System.Drawing.Size(686, 53)
        Me.tlpRight.TabIndex = 0
        '
        'txtPrismBase
        '
        Me.txtPrismBase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPrismBase.Location = New System.Drawing.Point(612, 25)
        Me.txtPrismBase.MaxLength = 30
        Me.txtPrismBase.Name = "txtPrismBase"
        Me.txtPrismBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrismBase.Size = New System.Drawing.Size(69, 21)
        Me.txtPrismBase.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(612, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Prism Base"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "SPH"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(80, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "CYL"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(460, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Near IPD"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(536, 1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "PRISM"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(384, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Distance IPD"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(156, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "AXIS"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(308, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Height"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(232, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "ADD"
        '
        'txtHeight
        '
        Me.txtHeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtHeight.Location = New System.Drawing.Point(308, 25)
        Me.txtHeight.MaxLength = 30
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeight.Size = New System.Drawing.Size(69, 21)
        Me.txtHeight.TabIndex = 9
        '
        'txtDistanceIPD
        '
        Me.txtDistanceIPD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDistanceIPD.Location = New System.Drawing.Point(384, 25)
        Me.txtDistanceIPD.MaxLength = 30
        Me.txtDistanceIPD.Name = "txtDistanceIPD"
        Me.txtDistanceIPD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDistanceIPD.Size = New System.Drawing.Size(69, 21)
        Me.txtDistanceIPD.TabIndex = 11
        '
        'txtNearIPD
        '
        Me.txtNearIPD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNearIPD.Location = New System.Drawing.Point(460, 25)
        Me.txtNearIPD.MaxLength = 30
        Me.txtNearIPD.Name = "txtNearIPD"
        Me.txtNearIPD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNearIPD.Size = New System.Drawing.Size(69, 21)
        Me.txtNearIPD.TabIndex = 13
        '
        'txtPRISM
        '
        Me.txtPRISM.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPRISM.Location = New System.Drawing.Point(536, 25)
        Me.txtPRISM.MaxLength = 30
        Me.txtPRISM.Name = "txtPRISM"
        Me.txtPRISM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRISM.Size = New System.Drawing.Size(69, 21)
        Me.txtPRISM.TabIndex = 15
        '
        'cboSPH
        '
        Me.cboSPH.Items.AddRange(New Object() {"-3.00", "-2.75", "-2.50", "-2.25", "-2.00", "-1.75", "-1.50", "-1.25", "-1.00", "-0.75", "-0.50", "-0.25", "+0.25", "+0.50", "+0.75", "+1.00", "+1.25", "+1.50", "+1.75", "+2.00", "+2.25", "+2.50", "+2.75", "+3.00"})
        Me.cboSPH.Location = New System.Drawing.Point(4, 25)
        Me.cboSPH.Name = "cboSPH"
        Me.cboSPH.Size = New System.Drawing.Size(69, 21)
        Me.cboSPH.TabIndex = 1
        '
        'cboCYL
        '
        Me.cboCYL.FormattingEnabled = True
        Me.cboCYL.Items.AddRange(New Object() {"-3.00", "-2.75", "-2.50", "-2.25", "-2.00", "-1.75", "-1.50", "-1.25", "-1.00", "-0.75", "-0.50", "-0.25", "+0.25", "+0.50", "+0.75", "+1.00", "+1.25", "+1.50", "+1.75", "+2.00", "+2.25", "+2.50", "+2.75", "+3.00"})
        Me.cboCYL.Location = New System.Drawing.Point(80, 25)
        Me.cboCYL.Name = "cboCYL"
        Me.cboCYL.Size = New System.Drawing.Size(69, 21)
        Me.cboCYL.TabIndex = 3
        '
        'cboAXIS
        '
        Me.cboAXIS.FormattingEnabled = True
        Me.cboAXIS.Location = New System.Drawing.Point(156, 25)
        Me.cboAXIS.Name = "cboAXIS"
        Me.cboAXIS.Size = New System.Drawing.Size(69, 21)
        Me.cboAXIS.TabIndex = 5
        '
        'cboADD
        '
        Me.cboADD.FormattingEnabled = True
        Me.cboADD.Items.AddRange(New Object() {"-3.00", "-2.75", "-2.50", "-2.25", "-2.00", "-1.75", "-1.50", "-1.25", "-1.00", "-0.75", "-0.50", "-0.25", "+0.25", "+0.50", "+0.75", "+1.00", "+1.25", "+1.50", "+1.75", "+2.00", "+2.25", "+2.50", "+2.75", "+3.00"})
        Me.cboADD.Location = New System.Drawing.Point(232, 25)
        Me.cboADD.Name = "cboADD"
        Me.cboADD.Size = New System.Drawing.Size(69, 21)
        Me.cboADD.TabIndex = 7
        '
        'gbxLeft
        '
        Me.gbxLeft.Controls.Add(Me.tlpLeft)
        Me.gbxLeft.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.gbxLeft.Location = New System.Drawing.Point(9, 144)
        Me.gbxLeft.Name = "gbxLeft"
        Me.gbxLeft.Size = New System.Drawing.Size(706, 84)
        Me.gbxLeft.TabIndex = 4
        Me.gbxLeft.TabStop = False
        Me.gbxLeft.Text = "Left"
        '
        'tlpLeft
        '
        Me.tlpLeft.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpLeft.ColumnCount = 9
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.tlpLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpLeft.Controls.Add(Me.txtPrismBaseL, 8, 1)
        Me.tlpLeft.Controls.Add(Me.Label2, 8, 0)
        Me.tlpLeft.Controls.Add(Me.Label14, 0, 0)
        Me.tlpLeft.Controls.Add(Me.Label15, 1, 0)
        Me.tlpLeft.Controls.Add(Me.Label16, 6, 0)
        Me.tlpLeft.Controls.Add(Me.Label17, 7, 0)
        Me.tlpLeft.Controls.Add(Me.Label18, 5, 0)
        Me.tlpLeft.Controls.Add(Me.Label19, 2, 0)
        Me.tlpLeft.Controls.Add(Me.Label20, 4, 0)
        Me.tlpLeft.Controls.Add(Me.Label21, 3, 0)
        Me.tlpLeft.Controls.Add(Me.txtHeightL, 4, 1)
        Me.tlpLeft.Controls.Add(Me.txtDistanceIPDL, 5, 1)
        Me.tlpLeft.Controls.Add(Me.txtNearIPDL, 6, 1)
        Me.tlpLeft.Controls.Add(Me.txtPRISML, 7, 1)
        Me.tlpLeft.Controls.Add(Me.cboSPHL, 0, 1)
        Me.tlpLeft.Controls.Add(Me.cboCYLL, 1, 1)
        Me.tlpLeft.Controls.Add(Me.cboAXISL, 2, 1)
        Me.tlpLeft.Controls.Add(Me.cboADDL, 3, 1)
        Me.tlpLeft.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.tlpLeft.Location = New System.Drawing.Point(10, 22)
        Me.tlpLeft.Name = "tlpLeft"
        Me.tlpLeft.RowCount = 2
        Me.tlpLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tlpLeft.Size = New System.Drawing.Size(686, 53)
        Me.tlpLeft.TabIndex = 0
        '
        'txtPrismBaseL
        '
        Me.txtPrismBaseL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPrismBaseL.Location = New System.Drawing.Point(612, 25)
        Me.txtPrismBaseL.MaxLength = 30
        Me.txtPrismBaseL.Name = "txtPrismBaseL"
        Me.txtPrismBaseL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrismBaseL.Size = New System.Drawing.Size(69, 21)
        Me.txtPrismBaseL.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(612, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Prism Base"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "SPH"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(80, 1)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "CYL"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(460, 1)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Near IPD"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(536, 1)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "PRISM"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(384, 1)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Distance IPD"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(156, 1)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "AXIS"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(308, 1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Height"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(232, 1)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "ADD"
        '
        'txtHeightL
        '
        Me.txtHeightL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtHeightL.Location = New System.Drawing.Point(308, 25)
        Me.txtHeightL.MaxLength = 30
        Me.txtHeightL.Name = "txtHeightL"
        Me.txtHeightL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeightL.Size = New System.Drawing.Size(69, 21)
        Me.txtHeightL.TabIndex = 9
        '
        'txtDistanceIPDL
        '
        Me.txtDistanceIPDL.Enabled = False
        Me.txtDistanceIPDL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDistanceIPDL.Location = New System.Drawing.Point(384, 25)
        Me.txtDistanceIPDL.MaxLength = 30
        Me.txtDistanceIPDL.Name = "txtDistanceIPDL"
        Me.txtDistanceIPDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDistanceIPDL.Size = New System.Drawing.Size(69, 21)
        Me.txtDistanceIPDL.TabIndex = 11
        '
        'txtNearIPDL
        '
        Me.txtNearIPDL.Enabled = False
        Me.txtNearIPDL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtNearIPDL.Location = New System.Drawing.Point(460, 25)
        Me.txtNearIPDL.MaxLength = 30
        Me.txtNearIPDL.Name = "txtNearIPDL"
        Me.txtNearIPDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNearIPDL.Size = New System.Drawing.Size(69, 21)
        Me.txtNearIPDL.TabIndex = 13
        '
        'txtPRISML
        '
        Me.txtPRISML.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPRISML.Location = New System.Drawing.Point(536, 25)
        Me.txtPRISML.MaxLength = 30
        Me.txtPRISML.Name = "txtPRISML"
        Me.txtPRISML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRISML.Size = New System.Drawing.Size(69, 21)
        Me.txtPRISML.TabIndex = 15
        '
        'cboSPHL
        '
        Me.cboSPHL.Items.AddRange(New Object() {"-3.00", "-2.75", "-2.50", "-2.25", "-2.00", "-1.75", "-1.50", "-1.25", "-1.00", "-0.75", "-0.50", "-0.25", "+0.25", "+0.50", "+0.75", "+1.00", "+1.25", "+1.50", "+1.75", "+2.00", "+2.25", "+2.50", "+2.75", "+3.00"})
        Me.cboSPHL.Location = New System.Drawing.Point(4, 25)
        Me.cboSPHL.Name = "cboSPHL"
        Me.cboSPHL.Size = New System.Drawing.Size(69, 21)
        Me.cboSPHL.TabIndex = 1
        '
        'cboCYLL
        '
        Me.cboCYLL.FormattingEnabled = True
        Me.cboCYLL.Items.AddRange(New Object() {"-3.00", "-2.75", "-2.50", "-2.25", "-2.00", "-1.75", "-1.50", "-1.25", "-1.00", "-0.75", "-0.50", "-0.25", "+0.25", "+0.50", "+0.75", "+1.00", "+1.25", "+1.50", "+1.75", "+2.00", "+2.25", "+2.50", "+2.75", "+3.00"})
        Me.cboCYLL.Location = New System.Drawing.Point(80, 25)
        Me.cboCYLL.Name = "cboCYLL"
        Me.cboCYLL.Size = New System.Drawing.Size(69, 21)
        Me.cboCYLL.TabIndex = 3
        '
        'cboAXISL
        '
        Me.cboAXISL.FormattingEnabled = True
        Me.cboAXISL.Location = New System.Drawing.Point(156, 25)
        Me.cboAXISL.Name = "cboAXISL"
        Me.cboAXISL.Size = New System.Drawing.Size(69, 21)
        Me.cboAXISL.TabIndex = 5
        '
        'cboADDL
        '
        Me.cboADDL.FormattingEnabled = True
        Me.cboADDL.Items.AddRange(New Object() {"-3.00", "-2.75", "-2.50", "-2.25", "-2.00", "-1.75", "-1.50", "-1.25", "-1.00", "-0.75", "-0.50", "-0.25", "+0.25", "+0.50", "+0.75", "+1.00", "+1.25", "+1.50", "+1.75", "+2.00", "+2.25", "+2.50", "+2.75", "+3.00"})
        Me.cboADDL.Location = New System.Drawing.Point(232, 25)
        Me.cboADDL.Name = "cboADDL"
        Me.cboADDL.Size = New System.Drawing.Size(69, 21)
        Me.cboADDL.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(278, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "مسیر فایل نسخه پزشک"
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
        Me.mskIDate.Location = New System.Drawing.Point(15, 27)
        Me.mskIDate.Month = 2
        Me.mskIDate.Name = "mskIDate"
        Me.mskIDate.SelectedDate = "1399/02/26"
        Me.mskIDate.ShowLongDateString = True
        Me.mskIDate.Size = New System.Drawing.Size(217, 21)
        Me.mskIDate.TabIndex = 1
        Me.mskIDate.Year = 1399
        '
        'frmOpticalPropsInsert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(718, 522)
        Me.Controls.Add(Me.mskIDate)
        Me.Controls.Add(Me.gbxLeft)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbxRight)
        Me.Controls.Add(Me.RemovePrescription)
        Me.Controls.Add(Me.pbxPrescription)
        Me.Controls.Add(Me.btnPath)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmOpticalPropsInsert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OpticalProperties"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.pbxPrescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxRight.ResumeLayout(False)
        Me.tlpRight.ResumeLayout(False)
        Me.tlpRight.PerformLayout()
        Me.gbxLeft.ResumeLayout(False)
        Me.tlpLeft.ResumeLayout(False)
        Me.tlpLeft.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtColorPercentage As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rdbFullColor As System.Windows.Forms.RadioButton
    Friend WithEvents rdbGradual As System.Windows.Forms.RadioButton
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPath As System.Windows.Forms.Button
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents pbxPrescription As System.Windows.Forms.PictureBox
    Friend WithEvents RemovePrescription As System.Windows.Forms.Button
    Friend WithEvents gbxRight As System.Windows.Forms.GroupBox
    Friend WithEvents gbxLeft As System.Windows.Forms.GroupBox
    Friend WithEvents tlpRight As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtPrismBase As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtDistanceIPD As System.Windows.Forms.TextBox
    Friend WithEvents txtNearIPD As System.Windows.Forms.TextBox
    Friend WithEvents txtPRISM As System.Windows.Forms.TextBox
    Friend WithEvents cboSPH As System.Windows.Forms.ComboBox
    Friend WithEvents cboCYL As System.Windows.Forms.ComboBox
    Friend WithEvents cboAXIS As System.Windows.Forms.ComboBox
    Friend WithEvents cboADD As System.Windows.Forms.ComboBox
    Friend WithEvents tlpLeft As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtPrismBaseL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtHeightL As System.Windows.Forms.TextBox
    Friend WithEvents txtDistanceIPDL As System.Windows.Forms.TextBox
    Friend WithEvents txtNearIPDL As System.Windows.Forms.TextBox
    Friend WithEvents txtPRISML As System.Windows.Forms.TextBox
    Friend WithEvents cboSPHL As System.Windows.Forms.ComboBox
    Friend WithEvents cboCYLL As System.Windows.Forms.ComboBox
    Friend WithEvents cboAXISL As System.Windows.Forms.ComboBox
    Friend WithEvents cboADDL As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
End Class
