Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFirstD
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level makes these private fields shared by every method of the form. A command
    ''' or data set left here by one method is still seen by the next. LoadData fills ds, so it
    ''' must exist before MeIni runs.
    ''' </summary>
    Dim cmd As SqlCommand, ds As New DataSet
    ''' <summary>
    ''' A Boolean field starts as False, so each new instance of the form begins with blnFirst False
    ''' until code sets it.
    ''' </summary>
    Dim blnFirst As Boolean
End Class
