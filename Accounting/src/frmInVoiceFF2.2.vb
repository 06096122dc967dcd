Partial Public Class frmInVoiceFF2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim fiCodeValue As String = ""
    Dim ii As Integer = 0

    Dim parsianResult As String = ""
    Dim ds As New DataSet
    Dim p As Integer = 1
    Dim pp As Integer = 0
    Dim tabNum As Integer = -1
    Dim tabNum1 As Integer = -1
    Dim tabChange As Boolean = False
    Dim canSelectfi As Boolean = False

    Dim dlr As DialogResult = DialogResult.None ' This variable is used while user wants to leave this screen after insert or modify a row of data from grid.

    '##############################################################################################

    Dim isParsianOk As Integer = 0
    Dim CandoParsian As Boolean = False

#Region "Parsian P.C. POS"
    ''' <summary>
    ''' These fields are typed Object, so later assignments may hold any type. They start as Decimal
    ''' zero, empty strings, False or Nothing.
    ''' </summary>
    Dim PID2 As Object = 0D ' '1395/11/20
    Dim Caption As Object = String.Empty
    Dim HTel As Object = String.Empty
    Dim STel As Object = String.Empty
    Dim MTel As Object = String.Empty
    Dim SAddress As Object = String.Empty
    Dim NickName As Object = String.Empty
    Dim CompanyName As Object = String.Empty
    Dim BusinessTitle As Object = String.Empty
    Dim EconomicCode As Object = String.Empty
    Dim PostalCode As Object = String.Empty
    Dim NationalCode As Object = String.Empty
    Dim AccountNo As Object = String.Empty
    Dim ShabaNo As Object = String.Empty
    Dim ATMCardNo As Object = String.Empty
    Dim PName As Object = String.Empty
    Dim cboPNameValue As Object = Nothing
    Dim cboPNameText As Object = Nothing
    Dim PNameTxt As Object = String.Empty
    Dim PersonDiscount As Object = False
    Dim GNameTxt As Object = String.Empty

#End Region

    ''' <summary>
    ''' Builds the controls. Any code that touches a control must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are released only on an explicit Dispose call, not from the finalizer,
        ' where they may already be collected. MyBase.Dispose runs in every case, so the form's
        ' own window handle is still freed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
