' Declares the controls of a Windows Forms invoice window as WithEvents fields, together with
' private per-instance fields: strings, a DataTable, a Double, two Object slots and an
' Intek.PcPosLibrary PCPOS object. The DesignerGenerated attribute marks the class as one the
' Windows Forms designer maintains, so hand edits to these control fields may be overwritten when
' the form is redesigned. Every field starts as Nothing (or zero for the Double), so controls must
' be created and assigned before any handler or method touches them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls directly. WithEvents means
    ''' that assigning a different control to one of these fields moves every Handles-bound handler
    ''' from the old instance to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents cboMtID As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' NumericUpDown exposes Value as Decimal and throws ArgumentOutOfRangeException when set
    ''' outside Minimum..Maximum, so any value copied into it should be clamped to that range first.
    ''' </summary>
    Friend WithEvents nudMtPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents btnApplyFee As System.Windows.Forms.Button
    Friend WithEvents pnlCash As System.Windows.Forms.Panel
    Friend WithEvents txtGGName As System.Windows.Forms.TextBox
    Friend WithEvents lblBedBes As System.Windows.Forms.Label
    Friend WithEvents chkSimilar As System.Windows.Forms.CheckBox
    Friend WithEvents btnUpdateFi As System.Windows.Forms.Button
    Friend WithEvents txtOft As System.Windows.Forms.TextBox
    Friend WithEvents lblOft As System.Windows.Forms.Label
    Friend WithEvents txtBedBesKol As System.Windows.Forms.TextBox
    Friend WithEvents txtBedBes As System.Windows.Forms.TextBox
    Friend WithEvents lblBedBesKol As System.Windows.Forms.Label
    Friend WithEvents txtSumTedad As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As Label
    Friend WithEvents lblLastFee As Label
    Friend WithEvents txtLastFee As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtDiscountAmount As TextBox
    Friend WithEvents lblDiscountAmount As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents lblPDetails As Label
    Friend WithEvents txtPureSum As TextBox
    ''' <summary>
    ''' The three date fields use the DatePicker type from ZalleNix.Utility.Controls rather than the
    ''' standard DateTimePicker, so their members and events follow that library, not
    ''' System.Windows.Forms.
    ''' </summary>
    Friend WithEvents mskIDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents mskOldIDate As ZalleNix.Utility.Controls.DatePicker
    ''' <summary>
    ''' These forty-two numbered columns are separate objects from the named columns declared below.
    ''' A DataGridViewColumn can sit in only one grid's Columns collection at a time, and adding it
    ''' to a second grid throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mskExpireDate As ZalleNix.Utility.Controls.DatePicker
    Friend WithEvents cboDriver As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblForbtnPosTerminal As System.Windows.Forms.Label
    Friend WithEvents lblForbtnCredit As System.Windows.Forms.Label
    Friend WithEvents lblForbtnCash As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents CmbCurrency As ComboBox
    Friend WithEvents Chkcurrency As CheckBox
    ''' <summary>
    ''' These named columns give code a typed handle for each grid column. A column's Name is what
    ''' row.Cells("...") looks up, so a lookup by string only finds the column if the string matches
    ''' that Name exactly, not the field name.
    ''' </summary>
    Friend WithEvents RadifNo As DataGridViewTextBoxColumn
    Friend WithEvents Code As DataGridViewTextBoxColumn
    Friend WithEvents SpecialCode As DataGridViewTextBoxColumn
    Friend WithEvents GName As DataGridViewTextBoxColumn
    Friend WithEvents GID As DataGridViewTextBoxColumn
    Friend WithEvents GGName As DataGridViewTextBoxColumn
    Friend WithEvents Ratio As DataGridViewTextBoxColumn
    Friend WithEvents BaseQuantity As DataGridViewTextBoxColumn
    Friend WithEvents WBaseQuantity As DataGridViewTextBoxColumn
    Friend WithEvents Oft As DataGridViewTextBoxColumn
    Friend WithEvents WOft As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents Tedad As DataGridViewTextBoxColumn
    Friend WithEvents WQuantity As DataGridViewTextBoxColumn
    Friend WithEvents RUnit As DataGridViewTextBoxColumn
    Friend WithEvents WUnit As DataGridViewTextBoxColumn
    Friend WithEvents BaseFi As DataGridViewTextBoxColumn
    Friend WithEvents DiscountedFi As DataGridViewTextBoxColumn
    Friend WithEvents Fi As DataGridViewTextBoxColumn
    Friend WithEvents WBaseFi As DataGridViewTextBoxColumn
    Friend WithEvents Discount As DataGridViewTextBoxColumn
    Friend WithEvents WDiscount As DataGridViewTextBoxColumn
    Friend WithEvents WDiscountedFi As DataGridViewTextBoxColumn
    Friend WithEvents GheymatKol As DataGridViewTextBoxColumn
    Friend WithEvents Tax As DataGridViewTextBoxColumn
    Friend WithEvents WFi As DataGridViewTextBoxColumn
    Friend WithEvents Fee As DataGridViewTextBoxColumn
    Friend WithEvents SName As DataGridViewTextBoxColumn
    Friend WithEvents SID As DataGridViewTextBoxColumn
    Friend WithEvents PtName As DataGridViewTextBoxColumn
    Friend WithEvents PtID As DataGridViewTextBoxColumn
    Friend WithEvents Prop1 As DataGridViewTextBoxColumn
    Friend WithEvents Prop2 As DataGridViewTextBoxColumn
    Friend WithEvents Prop3 As DataGridViewTextBoxColumn
    Friend WithEvents Prop4 As DataGridViewTextBoxColumn
    Friend WithEvents Prop5 As DataGridViewTextBoxColumn
    Friend WithEvents Prop6 As DataGridViewTextBoxColumn
    Friend WithEvents MtPercent As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents IVHID As DataGridViewTextBoxColumn
    Friend WithEvents RState As DataGridViewTextBoxColumn
    Friend WithEvents FiMain As DataGridViewTextBoxColumn
    Friend WithEvents Currency As DataGridViewTextBoxColumn
    Friend WithEvents Currency_id As DataGridViewTextBoxColumn
    Friend WithEvents txtPrice2 As TextBox
    Friend WithEvents chkPrice2 As CheckBox
    Friend WithEvents txt_raw_resp As TextBox

    ''' <summary>
    ''' Dim in a class body declares a Private instance field, the same access as the explicit
    ''' Private on Bid. Each open form therefore keeps its own copy of every value from here down.
    ''' </summary>
    Dim ReasonCode As String
    ''' <summary>
    ''' String fields start as Nothing. VB's = operator treats Nothing as equal to "", but calling a
    ''' member such as .Length or .Trim on an unassigned one throws NullReferenceException.
    ''' </summary>
    Dim resultPos As String
    ''' <summary>
    ''' Declared without New, this holds Nothing until an instance is assigned to it. Any member
    ''' call made before that assignment throws NullReferenceException.
    ''' </summary>
    Dim pcposP As Intek.PcPosLibrary.PCPOS
    Dim errorPos As String
    Dim cmdText As String
    Private Bid As String
    Dim PosSerialNo As String
    ''' <summary>
    ''' The DataTable is Nothing until assigned. Code that reads Rows or Columns before then fails,
    ''' and an assigned but empty table has a Rows.Count of 0.
    ''' </summary>
    Dim dtOpticalProps As DataTable
    ' An edited invoice's amount to settle as loaded: the voucher of an edit opens with the change.
    Dim OldPayAmount As Double
    ''' <summary>
    ''' Typed Object, these two fields accept any value: value types are boxed, and reading them
    ''' back needs a cast, or late binding when Option Strict is Off. A stored Nothing stays
    ''' Nothing, so a caller that converts it must allow for that.
    ''' </summary>
    Dim cboPNameValue As Object
    Dim cboPNameText As Object
End Class
