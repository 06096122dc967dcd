Partial Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblPName As System.Windows.Forms.Label
    Friend WithEvents cboPName As System.Windows.Forms.ComboBox
    Friend WithEvents lblIDate As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtSum As System.Windows.Forms.TextBox
    Friend WithEvents btnPayment As System.Windows.Forms.Button
    Friend WithEvents lblSum As System.Windows.Forms.Label
    Friend WithEvents txtSanadID As System.Windows.Forms.TextBox
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Public WithEvents pnlBottom As ZalleNix.Utility.Controls.Panel
    Public WithEvents txtIVID As System.Windows.Forms.TextBox
    Public WithEvents pnlTop As ZalleNix.Utility.Controls.Panel
    Friend WithEvents btnCash As System.Windows.Forms.Button
    Friend WithEvents cboCName As System.Windows.Forms.ComboBox
    Friend WithEvents btnCredit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents pnlInsert As ZalleNix.Utility.Controls.Panel
    Friend WithEvents lblFi As System.Windows.Forms.Label
    Friend WithEvents txtTedad As System.Windows.Forms.TextBox
    Friend WithEvents lblTedad As System.Windows.Forms.Label
    Friend WithEvents cboGName As System.Windows.Forms.ComboBox
    Friend WithEvents lblGName As System.Windows.Forms.Label
    Friend WithEvents pnlIBottom As ZalleNix.Utility.Controls.Panel
    Friend WithEvents txtOldProp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOldProp4 As System.Windows.Forms.TextBox
    Friend WithEvents txtOldSID As System.Windows.Forms.TextBox
    Friend WithEvents txtOldProp5 As System.Windows.Forms.TextBox
    Friend WithEvents txtOldProp2 As System.Windows.Forms.TextBox
    Friend WithEvents txtOldProp6 As System.Windows.Forms.TextBox
    Friend WithEvents txtOldProp3 As System.Windows.Forms.TextBox
    Friend WithEvents txtGID As System.Windows.Forms.TextBox
    Friend WithEvents txtIVHID As System.Windows.Forms.TextBox
    Friend WithEvents txtGSDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboFi As System.Windows.Forms.ComboBox
    Friend WithEvents lblCName As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnPInsert As System.Windows.Forms.Button
    Friend WithEvents txtInvNo As System.Windows.Forms.TextBox
    Friend WithEvents lblInvNo As System.Windows.Forms.Label
    Friend WithEvents btnGInsert As System.Windows.Forms.Button
    Friend WithEvents btnGUpdate As System.Windows.Forms.Button
    Friend WithEvents cboFee As System.Windows.Forms.ComboBox
    Friend WithEvents txtGCode As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox

End Class
