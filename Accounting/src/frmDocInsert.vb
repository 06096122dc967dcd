Imports ZalleNix.Utility.Classes
Imports PosInterface
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDocInsert
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private frmFirst As Form
    ''' <summary>
    ''' Field initializers run before the constructor body, so this data set exists before
    ''' InitializeComponent. Each window gets its own instance, so two open voucher windows never
    ''' share rows.
    ''' </summary>
    Private ds As New DataSet

    ''' <summary>
    ''' InitializeComponent creates every control field; until it returns they are all Nothing, so
    ''' any start-up code that touches a control must follow this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Dispose(False) comes from the finalizer, when managed objects may already be gone, so
        ' the component list is released only on an explicit Dispose. components stays Nothing
        ' when the designer has added no non-visual components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run in both cases; it releases the window handle and disposes the
        ' child controls, including the grid and menu.
        MyBase.Dispose(disposing)
    End Sub

End Class
