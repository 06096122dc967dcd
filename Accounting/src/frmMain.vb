' Declares part of a Telerik RadForm holding a counter, a Long array, four Collection fields and a
' component container.
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits Telerik.WinControls.UI.RadForm

    Private Counter As Integer
    ''' <summary>
    ''' Declared without bounds, so the array stays Nothing until it is ReDim'd or assigned.
    ''' </summary>
    Private ID() As Long
    ''' <summary>
    ''' Friend lets any code in the same assembly read or replace these four collections.
    ''' </summary>
    Friend clcInVoices As Collection
    Friend clcLedger As Collection
    Friend clcIVH As Collection
    Friend clcIVHistory As Collection
    Private components As Global.System.ComponentModel.IContainer

End Class
