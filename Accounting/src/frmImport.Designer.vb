<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Me.lblPath = New System.Windows.Forms.Label()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.btnPath = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.lblColumns = New System.Windows.Forms.Label()
        Me.txtColumns = New System.Windows.Forms.TextBox()
        Me.chkHeader = New System.Windows.Forms.CheckBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPath
        '
        Me.lblPath.Location = New System.Drawing.Point(12, 12)
        Me.lblPath.Size = New System.Drawing.Size(60, 21)
        Me.lblPath.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPath.Text = "فایل:"
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPath.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(76, 12)
        Me.txtPath.Size = New System.Drawing.Size(440, 21)
        Me.txtPath.TabIndex = 0
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtPath.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'btnPath
        '
        Me.btnPath.Location = New System.Drawing.Point(522, 11)
        Me.btnPath.Size = New System.Drawing.Size(32, 23)
        Me.btnPath.TabIndex = 1
        Me.btnPath.Text = "..."
        Me.btnPath.Name = "btnPath"
        Me.btnPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnPath.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnPath.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(560, 11)
        Me.btnLoad.Size = New System.Drawing.Size(50, 23)
        Me.btnLoad.TabIndex = 2
        Me.btnLoad.Text = "خواندن"
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnLoad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'lblColumns
        '
        Me.lblColumns.Location = New System.Drawing.Point(12, 39)
        Me.lblColumns.Size = New System.Drawing.Size(60, 21)
        Me.lblColumns.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblColumns.Text = "ستونها:"
        Me.lblColumns.Name = "lblColumns"
        Me.lblColumns.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblColumns.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'txtColumns
        '
        Me.txtColumns.Location = New System.Drawing.Point(76, 39)
        Me.txtColumns.Size = New System.Drawing.Size(534, 21)
        Me.txtColumns.ReadOnly = True
        Me.txtColumns.TabStop = False
        Me.txtColumns.TabIndex = 3
        Me.txtColumns.Name = "txtColumns"
        Me.txtColumns.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtColumns.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'chkHeader
        '
        Me.chkHeader.Location = New System.Drawing.Point(76, 64)
        Me.chkHeader.Size = New System.Drawing.Size(300, 21)
        Me.chkHeader.TabIndex = 4
        Me.chkHeader.Text = "سطر اول فایل عنوان ستونهاست"
        Me.chkHeader.Name = "chkHeader"
        Me.chkHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkHeader.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkHeader.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.dgv.ColumnHeadersHeight = 30
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.ReadOnly = True
        Me.dgv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Location = New System.Drawing.Point(12, 90)
        Me.dgv.Size = New System.Drawing.Size(598, 286)
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.TabIndex = 5
        Me.dgv.Name = "dgv"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(454, 386)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "ورود اطلاعات"
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(535, 386)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "انصراف"
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ofd
        '
        Me.ofd.Filter = "CSV/Text (*.csv;*.txt)|*.csv;*.txt|All files (*.*)|*.*"
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 420)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.chkHeader)
        Me.Controls.Add(Me.txtColumns)
        Me.Controls.Add(Me.lblColumns)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnPath)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.lblPath)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CancelButton = Me.btnClose
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmImport"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "ورود اطلاعات از فایل"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnPath As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents lblColumns As System.Windows.Forms.Label
    Friend WithEvents txtColumns As System.Windows.Forms.TextBox
    Friend WithEvents chkHeader As System.Windows.Forms.CheckBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
End Class
