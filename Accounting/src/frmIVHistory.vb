Imports System.Data.SqlClient
Imports ZalleNix.Utility.Consts
Imports System.ComponentModel
Imports ZalleNix.Utility.Class1
Imports ZalleNix.Utility.Functions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmIVHistory
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds every table the form loads; LoadData fills it and needs it to exist.
    ''' </summary>
    Private ds As New DataSet
End Class
