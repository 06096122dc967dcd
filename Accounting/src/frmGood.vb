' Declares the designer-managed half of a Windows Forms window: the container of components, its
' disposal, and the grid column fields it exposes, plus one string field shared across the class.
' Disposal runs this class's components first and then defers to the base form, so anything the
' designer placed in the container is released before the window's own handles and child controls.
Imports System.Data.SqlClient
Imports MessagingToolkit.Barcode
Imports ZalleNix.Utility
Imports ZalleNix.Utility.Controls
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGood
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose (disposing is True), not from a
        ' finalizer; the Nothing check covers a form whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form's own resources are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to each column's events through Handles
    ''' clauses, and Friend lets any code in the same assembly reach the columns by name.
    ''' </summary>
    Friend WithEvents RadifNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SpecialCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WTedad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpireWarn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ratio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinFee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxFee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PtName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GGName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderPoint As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Tax, Active and the PFi1 to PFi5 fields are check box columns, so their cells show check
    ''' marks instead of free text, unlike the text box columns around them.
    ''' </summary>
    Friend WithEvents Tax As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DiscountAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MtPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Active As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LastFiKh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastFiFo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fi51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PFi1 As DataGridViewCheckBoxColumn
    Friend WithEvents PFi2 As DataGridViewCheckBoxColumn
    Friend WithEvents PFi3 As DataGridViewCheckBoxColumn
    Friend WithEvents PFi4 As DataGridViewCheckBoxColumn
    Friend WithEvents PFi5 As DataGridViewCheckBoxColumn

    ''' <summary>
    ''' Dim at class level makes SQL a Private field that every method of the form instance shares;
    ''' it holds Nothing until some code assigns it.
    ''' </summary>
    Dim SQL As String
End Class
