Imports System.Data.SqlClient
Imports Accounting

''' <summary>Queries on the program's own connection, run on the UI thread that holds it.</summary>
Public Module Db
    Public Function Scalar(sql As String, ParamArray args() As Object) As Object
        Return Ui.Run(Function()
                          Using cmd As New SqlCommand(sql, IxneVio.cnnAccounting)
                              For i = 0 To args.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, args(i)) : Next
                              Return cmd.ExecuteScalar()
                          End Using
                      End Function)
    End Function

    ''' <summary>The rows of a query, fields joined by | and rows by ;.</summary>
    Public Function Rows(sql As String, ParamArray args() As Object) As String
        Return Ui.Run(Function()
                          Dim dt As New DataTable
                          Using cmd As New SqlCommand(sql, IxneVio.cnnAccounting)
                              For i = 0 To args.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, args(i)) : Next
                              dt.Load(cmd.ExecuteReader)
                          End Using
                          Return String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
                      End Function)
    End Function
End Module
