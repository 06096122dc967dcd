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
    ''' ds starts as Nothing. Reading a member of it before it is assigned throws
    ''' NullReferenceException.
    ''' </summary>
    Private ds As DataSet
End Class
