<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Me.cboCompare = New System.Windows.Forms.ComboBox
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.cboCols = New System.Windows.Forms.ComboBox
        Me.rdbSpecial = New System.Windows.Forms.RadioButton
        Me.rdbAll = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cboCompare
        '
        Me.cboCompare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompare.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboCompare.FormattingEnabled = True
        Me.cboCompare.Items.AddRange(New Object() {"=", "مشابه"})
        Me.cboCompare.Location = New System.Drawing.Point(206, 11)
        Me.cboCompare.Name = "cboCompare"
        Me.cboCompare.Size = New System.Drawing.Size(62, 21)
        Me.cboCompare.TabIndex = 0
        '
        'txtSearch
        '
        Me.txtSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(12, 12)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSearch.Size = New System.Drawing.Size(188, 21)
        Me.txtSearch.TabIndex = 1
        '
        'cboCols
        '
        Me.cboCols.DisplayMember = "ghj"
        Me.cboCols.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCols.Enabled = False
        Me.cboCols.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cboCols.FormattingEnabled = True
        Me.cboCols.Location = New System.Drawing.Point(12, 39)
        Me.cboCols.Name = "cboCols"
        Me.cboCols.Size = New System.Drawing.Size(172, 21)
        Me.cboCols.TabIndex = 3
        '
        'rdbSpecial
        '
        Me.rdbSpecial.AutoSize = True
        Me.rdbSpecial.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.rdbSpecial.Location = New System.Drawing.Point(190, 39)
        Me.rdbSpecial.Name = "rdbSpecial"
        Me.rdbSpecial.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbSpecial.Size = New System.Drawing.Size(78, 17)
        Me.rdbSpecial.TabIndex = 2
        Me.rdbSpecial.Text = "ستون خاص"
        Me.rdbSpecial.UseVisualStyleBackColor = True
        '
        'rdbAll
        '
        Me.rdbAll.AutoSize = True
        Me.rdbAll.Checked = True
        Me.rdbAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.rdbAll.Location = New System.Drawing.Point(189, 66)
        Me.rdbAll.Name = "rdbAll"
        Me.rdbAll.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdbAll.Size = New System.Drawing.Size(79, 17)
        Me.rdbAll.TabIndex = 4
        Me.rdbAll.TabStop = True
        Me.rdbAll.Text = "کلیه ستونها"
        Me.rdbAll.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnOK.Location = New System.Drawing.Point(93, 66)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Tag = "Search"
        Me.btnOK.Text = "جستجو"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(12, 66)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "انصراف"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(278, 94)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rdbAll)
        Me.Controls.Add(Me.rdbSpecial)
        Me.Controls.Add(Me.cboCols)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.cboCompare)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearch"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "جستجو"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboCompare As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cboCols As System.Windows.Forms.ComboBox
    Friend WithEvents rdbSpecial As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAll As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
