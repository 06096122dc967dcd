Partial Class frmDocInsert
    Inherits System.Windows.Forms.Form

    Friend WithEvents State As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RCID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ORCID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OriginalChequeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DcID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PtID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CrID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HTID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FrID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RState As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTax As TextBox
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
End Class
