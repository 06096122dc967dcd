' Declares the per-instance state of a partial Windows Forms form, builds its controls in the
' constructor, and releases its component container on disposal; all fields start empty, zero,
' False or None.
Imports ZalleNix.Utility
Imports System.Data.SqlClient
Imports Accounting.PerCalendar
Partial Public Class frmInVoiceFF
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim fiCodeValue As String = ""
    Dim ii As Integer = 0
    Dim parsianResult As String = ""
    Private ds As DataSet = New DataSet()
    Dim canSelectfi As Boolean = False
    Dim dlr As Windows.Forms.DialogResult = Windows.Forms.DialogResult.None
    Dim isParsianOk As Integer = 0
    Dim CandoParsian As Boolean = False
    ''' <summary>
    ''' Declared without As, so with Option Infer on this is Decimal and the later ones String or
    ''' Boolean; with it off they are Object.
    ''' </summary>
    Dim PID2 = 0D
    Dim Caption = String.Empty
    Dim HTel = String.Empty
    Dim STel = String.Empty
    Dim MTel = String.Empty
    Dim SAddress = String.Empty
    Dim NickName = String.Empty
    Dim CompanyName = String.Empty
    Dim BusinessTitle = String.Empty
    Dim EconomicCode = String.Empty
    Dim PostalCode = String.Empty
    Dim NationalCode = String.Empty
    Dim AccountNo = String.Empty
    Dim ShabaNo = String.Empty
    Dim ATMCardNo = String.Empty
    Dim PName = String.Empty
    Dim PNameTxt = String.Empty
    Dim PersonDiscount = False
    Dim GNameTxt = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer
        ' path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs so the base Form frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
