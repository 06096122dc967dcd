' Declares controls and state for the frmInVoiceFF2 form: two panel, combo box and label groups
' for the Prop2 and Prop3 pickers, the cboSName and cboPtName combo boxes, a second price box with
' its check box, a raw response text box, and the text columns of an item grid. Private fields
' hold point-of-sale results, errors and identifiers, a command text, a DataTable of optical
' properties and the payable amount of an edited invoice. None of the fields has an initializer,
' so strings start as Nothing and OldPayAmount starts at zero.
Option Explicit On

Imports System.IO.Ports
Imports System.ServiceModel
Imports Intek.PcPosLibrary
Imports Microsoft.VisualBasic.Devices
Imports MsgBox = ZalleNix.Utility.MsgBox
Imports Newtonsoft.Json
Imports Telerik.WinControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Prop2 and Prop3 each use the same layout: a Panel holding a ComboBox and its Label.
    ''' </summary>
    Friend WithEvents pnlProp2 As Panel
    Friend WithEvents cboProp2 As ComboBox
    Friend WithEvents lblProp2 As Label
    Friend WithEvents pnlProp3 As Panel
    Friend WithEvents cboProp3 As ComboBox
    Friend WithEvents lblProp3 As Label
    Friend WithEvents cboSName As ComboBox
    Friend WithEvents cboPtName As ComboBox
    ''' <summary>
    ''' Several columns come in pairs, with and without a W prefix: BaseQuantity, Oft, Quantity,
    ''' BaseFi, Discount, DiscountedFi and Fi. Because the columns are declared WithEvents, handlers
    ''' can attach to them through Handles clauses.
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
    Friend WithEvents lblPtName As Label
    Friend WithEvents lblSName As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtPrice2 As TextBox
    Friend WithEvents chkPrice2 As CheckBox
    Friend WithEvents txt_raw_resp As TextBox

    Private ReasonCode As String

    ''' <summary>
    ''' Dim at class level is Private, so resultPos, pcposP and errorPos are visible only inside
    ''' this class. pcposP is typed as PCPOS from Intek.PcPosLibrary.
    ''' </summary>
    Dim resultPos As String
    Dim pcposP As PCPOS
    Dim errorPos As String

    Private cmdText As String

    Private Bid As String
    Private PosSerialNo As String


    ''' <summary>
    ''' dtOpticalProps stays Nothing until a DataTable is assigned, so any read before that must
    ''' check for Nothing.
    ''' </summary>
    Dim dtOpticalProps As DataTable
    ' An edited invoice's amount to settle as loaded: the voucher of an edit opens with the change.
    Dim OldPayAmount As Double
End Class
