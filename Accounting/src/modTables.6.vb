' Inserts, updates and deletes rows of the Properties and Props tables from six text values, and
' returns the row's ID, or 0 when the work is refused or fails. Both functions take the same path:
' the CYear gate, an existence check before an update, building the SQL in the shared module
' variable cmdText, an optional delete confirmation, then one ExecuteScalar. stpProperties runs on
' the connection it is given, while stpProps uses cnnAccounting and also writes the IVHID column.
' Each Return False reaches the caller as 0, because the Long result converts False to 0.
Option Compare Text
Imports System.Data.SqlClient
Imports Accounting.Enums
Partial Module modTables
    ''' <summary>
    ''' A value left as the single-space default means "leave this column unchanged" on update; on
    ''' insert it is trimmed and stored as an empty string.
    ''' </summary>
    Friend Function stpProperties(cnn As SqlConnection, Action As TriAction, Optional Prop1 As String = " ",
                          Optional Prop2 As String = " ", Optional Prop3 As String = " ", Optional Prop4 As String = " ", Optional _
    Prop5 As String = " ", Optional Prop6 As String = " ", Optional ID As Long = 0, Optional DELmsg As Boolean = True) As Long
        ' When CYear is False no SQL runs: an insert answers 1, and any other action whose enum
        ' value is not 0 answers the ID it was given.
        If CYear = False AndAlso Action = TriAction.Insert Then Return 1

        If CYear = False AndAlso CInt(Action) <> 0 Then Return ID

        ' Before an update the row is counted by ID; a count below 1 means another user removed
        ' it, so the user is warned and 0 is returned. This check is outside the Try, so an
        ' SqlException raised here is not caught by this function.
        If Action = TriAction.Update Then
            Using cmd2 As New SqlCommand With {.CommandText = "select count(ID) from Properties where ID=" & ID.ToString, .Connection = cnn}
                If Val(cmd2.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If

        Try
            If Action = TriAction.Insert Then
                cmdText = "Insert into Properties(Prop1,Prop2,Prop3,Prop4,Prop5,Prop6) " &
                          "values(@Prop1,@Prop2,@Prop3,@Prop4,@Prop5,@Prop6);select SCOPE_IDENTITY()"

            ElseIf Action = TriAction.Update Then
                ' Only columns whose argument differs from the single-space default are set.
                ' Example: Prop1 "A", Prop3 "B" and ID 7 give "Update Properties set
                ' Prop1=@Prop1,Prop3=@Prop3 where ID=7" once the trailing comma is cut.
                cmdText = "Update Properties set "
                If Not Prop1 = " " Then cmdText &= "Prop1=@Prop1,"
                If Not Prop2 = " " Then cmdText &= "Prop2=@Prop2,"
                If Not Prop3 = " " Then cmdText &= "Prop3=@Prop3,"
                If Not Prop4 = " " Then cmdText &= "Prop4=@Prop4,"
                If Not Prop5 = " " Then cmdText &= "Prop5=@Prop5,"
                If Not Prop6 = " " Then cmdText &= "Prop6=@Prop6,"
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = TriAction.Delete Then
                cmdText = "delete from Properties where ID=" & ID.ToString
            End If

            ' The confirmation defaults to No, and choosing No returns 0 before the command runs.
            ' Passing DELmsg as False deletes without asking.
            If Action = TriAction.Delete AndAlso DELmsg Then
                If MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "حسابداری فارس") = MsgBoxResult.No Then
                    Return False
                End If
            End If

            Dim NewID As Object = Nothing
            Using cmd As New SqlCommand With {.CommandText = cmdText, .Connection = cnn}
                ' All six parameters are bound even when the update text names fewer of them; the
                ' extra ones are sent but not referenced.
                If Action <> TriAction.Delete Then
                    cmd.Parameters.AddWithValue("@Prop1", Prop1.Trim)
                    cmd.Parameters.AddWithValue("@Prop2", Prop2.Trim)
                    cmd.Parameters.AddWithValue("@Prop3", Prop3.Trim)
                    cmd.Parameters.AddWithValue("@Prop4", Prop4.Trim)
                    cmd.Parameters.AddWithValue("@Prop5", Prop5.Trim)
                    cmd.Parameters.AddWithValue("@Prop6", Prop6.Trim)
                End If
                ' For an insert this returns the SCOPE_IDENTITY value from the same batch; for an
                ' update or delete the result is not used.
                NewID = cmd.ExecuteScalar()
            End Using

            If Action = TriAction.Insert Then
                ' The new record's number is the identity value made by the insert in the same
                ' batch.
                Return CLng(Val(NewID.ToString))
            Else
                ' An update or delete that reaches this point returns the ID it was given.
                Return ID
            End If
        Catch sqlex As SqlException
            ' A server error is shown with its number as the dialog title, worded either for a
            ' delete or for an insert or update, and 0 is returned.
            If Action = TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & sqlex.Message, MsgBoxStyle.Critical, sqlex.Number)
            If Not Action = TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & sqlex.Message, MsgBoxStyle.Critical, sqlex.Number)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as stpProperties, but uses the module connection cnnAccounting and
    ''' also handles IVHID, which is put into the SQL text as a number instead of being bound as a
    ''' parameter.
    ''' </summary>
    Friend Function stpProps(Action As TriAction, Optional Prop1 As String = " ",
                          Optional Prop2 As String = " ", Optional Prop3 As String = " ", Optional Prop4 As String = " ", Optional _
    Prop5 As String = " ", Optional Prop6 As String = " ", Optional IVHID As Long = 0L, Optional ID As Long = 0, Optional DELmsg As Boolean = True) As Long
        If CYear = False AndAlso Action = TriAction.Insert Then Return 1

        If CYear = False AndAlso CInt(Action) <> 0 Then Return ID

        If Action = TriAction.Update Then
            Using cmd2 As New SqlCommand With {.CommandText = "select count(ID) from Props where ID=" & ID.ToString, .Connection = cnnAccounting}
                If Val(cmd2.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If

        Try
            If Action = TriAction.Insert Then
                ' On insert IVHID is always stored, including its default of 0.
                cmdText = "Insert into Props(Prop1,Prop2,Prop3,Prop4,Prop5,Prop6,IVHID) " &
                      "values(@Prop1,@Prop2,@Prop3,@Prop4,@Prop5,@Prop6," & IVHID.ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = TriAction.Update Then
                cmdText = "Update Props set "
                If Not Prop1 = " " Then cmdText &= "Prop1=@Prop1,"
                If Not Prop2 = " " Then cmdText &= "Prop2=@Prop2,"
                If Not Prop3 = " " Then cmdText &= "Prop3=@Prop3,"
                If Not Prop4 = " " Then cmdText &= "Prop4=@Prop4,"
                If Not Prop5 = " " Then cmdText &= "Prop5=@Prop5,"
                If Not Prop6 = " " Then cmdText &= "Prop6=@Prop6,"
                ' IVHID is changed on update only when it is above 0, so passing 0 keeps the
                ' current value. Example: Prop2 "X", IVHID 12 and ID 5 give "Update Props set
                ' Prop2=@Prop2,IVHID=12 where ID=5".
                If IVHID > 0 Then cmdText &= "IVHID=" & IVHID.ToString & ","
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = TriAction.Delete Then
                cmdText = "delete from Props where ID=" & ID.ToString
            End If

            If Action = TriAction.Delete AndAlso DELmsg Then
                If MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "حسابداری فارس") = MsgBoxResult.No Then
                    Return False
                End If
            End If

            Dim NewID As Object = Nothing
            Using cmd As New SqlCommand With {.CommandText = cmdText, .Connection = cnnAccounting}
                If Action <> TriAction.Delete Then
                    cmd.Parameters.AddWithValue("@Prop1", Prop1.Trim)
                    cmd.Parameters.AddWithValue("@Prop2", Prop2.Trim)
                    cmd.Parameters.AddWithValue("@Prop3", Prop3.Trim)
                    cmd.Parameters.AddWithValue("@Prop4", Prop4.Trim)
                    cmd.Parameters.AddWithValue("@Prop5", Prop5.Trim)
                    cmd.Parameters.AddWithValue("@Prop6", Prop6.Trim)
                End If
                NewID = cmd.ExecuteScalar()
            End Using

            If Action = TriAction.Insert Then
                ' SCOPE_IDENTITY comes back as a decimal; Val of its text followed by CLng turns
                ' it into the Long ID.
                Return CLng(Val(NewID.ToString))
            Else
                Return ID
            End If
        Catch sqlex As SqlException
            If Action = TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & sqlex.Message, MsgBoxStyle.Critical, sqlex.Number)
            If Not Action = TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & sqlex.Message, MsgBoxStyle.Critical, sqlex.Number)
            Return False
        End Try
    End Function

End Module
