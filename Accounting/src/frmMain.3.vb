' Applies a font down a menu tree, selects each newly added dock window, and frees designer
' components on disposal.
Option Compare Text

Partial Class frmMain
    Inherits Telerik.WinControls.UI.RadForm

    Private Sub SetSubMenuStyle(ByVal obj As Object, ByVal font As Font)
        obj.Font = font
        ' Items is late-bound; leaf objects lacking it throw, and the empty Catch ends recursion
        ' there after their font is set.
        Try
            If obj.Items.Count > 0 Then
                For Each i In obj.Items
                    SetSubMenuStyle(i, font)
                Next
            End If
        Catch : End Try
    End Sub


    Private Sub RadDock1_DockWindowAdded(sender As Object, e As Telerik.WinControls.UI.Docking.DockWindowEventArgs) Handles RadDock1.DockWindowAdded
        e.DockWindow.Select()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
