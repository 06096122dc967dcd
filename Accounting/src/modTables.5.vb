' Inserts, updates or deletes single rows in the Level2 to Level6 tables and in the numbered
' LnHistory tables, with one function per table and the action picked by a TriAction value. Each
' function first checks CYear; when it is off, Insert returns 1 and the other actions return the
' given ID, and nothing is sent to the database. Otherwise the function builds SQL into the shared
' cmdText variable, asks the user to confirm a delete when DELmsg is set, and runs the batch with
' one ExecuteScalar on the caller's connection, which must already be open. Text values travel as
' parameters, while IDs, amounts and states are written into the SQL text. Results are the new
' identity after Insert, the passed ID after Update or Delete, and 0 after a refusal, a declined
' prompt or a caught SqlException.
Option Compare Text

Imports System.Data.SqlClient

Partial Module modTables
#Region "Farscall Add"
    ''' <summary>
    ''' Works on Level2, whose parent column L1ID comes from GpID. The string parameters default to
    ''' a single space, which the Update branch reads as "leave this column unchanged". GpID and ID
    ''' default to 0.
    ''' </summary>
    Friend Function stpLedger(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal Code As String = " ", Optional ByVal LgName As String = " ", Optional ByVal Description As String = " ", Optional ByVal GpID As Long = 0, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        ' With CYear off, Insert reports 1 so callers still get a nonzero ID without a write.
        ' Update and Delete simply echo ID.
        If Not CYear AndAlso Action = Enums.TriAction.Insert Then Return 1
        If Not CYear AndAlso Action <> Enums.TriAction.Insert Then Return ID
        ' Update first counts rows with this ID, and zero rows means the row is gone. This check
        ' sits outside the Try, so an SqlException here reaches the caller instead of the message
        ' box.
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Level2 where ID=" & ID.ToString
                cmd.Connection = cnn
                If Val(cmd.ExecuteScalar.ToString) < 1.0 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    ' False converts to 0 for the Long result, the same value the other failure
                    ' paths return.
                    Return False
                End If
            End Using
        End If
        Try
            If Action = Enums.TriAction.Insert Then
                ' GpID goes into the text as a number, and the three text columns stay parameters.
                ' The trailing select gives ExecuteScalar a value to return.
                cmdText = "Insert into Level2(Code,L2Name,Description,L1ID) values(@Code,@Name,@Description," & GpID.ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                ' Example: Update with Code = "A1", ID = 7 and the rest left at their defaults
                ' builds "Update Level2 set Code=@Code where ID=7" once the comma is trimmed. If
                ' no field is given, the set list is empty, the server rejects the text, and the
                ' Catch returns 0.
                cmdText = "Update Level2 set "
                ' Only the exact default " " skips a column. An empty string passes the test and
                ' writes an empty value.
                If Code <> " " Then cmdText &= "Code=@Code,"
                If LgName <> " " Then cmdText &= "L2Name=@Name,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                If GpID <> 0 Then cmdText &= "L1ID=" & GpID.ToString & ","
                ' Removes the comma after the last assignment so the where clause follows valid
                ' SQL.
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from Level2 where ID=" & ID.ToString
            End If
            If Action = Enums.TriAction.Delete Then
                ' The prompt comes after the SQL is built but before anything runs, so a declined
                ' delete returns 0 with nothing sent. DefaultButton2 makes No the default answer.
                If DELmsg Then If MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If
            Dim NewID As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnn
                ' All three parameters are attached for every action, whether or not the text uses
                ' them, so each optional SET fragment finds its value. Values are trimmed, so the
                ' " " default becomes an empty string.
                cmd.Parameters.AddWithValue("@Code", Code.Trim)
                cmd.Parameters.AddWithValue("@Name", LgName.Trim)
                cmd.Parameters.AddWithValue("@Description", Description.Trim)
                ' Update and Delete batches return no rows, so NewID stays Nothing, but it is only
                ' read after Insert.
                NewID = cmd.ExecuteScalar()
            End Using
            ' Val parses the identity text, so "15" becomes 15, which is then widened to Long.
            If Action = Enums.TriAction.Insert Then
                ' The new ID is the identity value produced by the insert in the same batch.
                Return Val(NewID.ToString)
            End If
            ' Update and Delete return ID even when no row was affected, so deleting an ID that
            ' does not exist still returns it.
            Return ID
        Catch ex As SqlException
            ' ex.Number is passed as the box title, so the caption shows the server error number.
            ' Delete and Insert/Update get different wording.
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            If Action <> Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            ' Only SqlException is caught here; any other exception type reaches the caller.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same flow as stpLedger, applied to Level3; its parent column L2ID comes from LgID.
    ''' </summary>
    Friend Function stpSubsidiary(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal Code As String = " ", Optional ByVal SbName As String = " ", Optional ByVal Description As String = " ", Optional ByVal LgID As Long = 0, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        If Not CYear AndAlso Action = Enums.TriAction.Insert Then Return 1
        If Not CYear AndAlso Action <> Enums.TriAction.Insert Then Return ID
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlCommand
                ' Checks that the row still exists, using the same count test as stpLedger's
                ' Update.
                cmd.CommandText = "select count(ID) from Level3 where ID=" & ID.ToString
                cmd.Connection = cnn
                If Val(cmd.ExecuteScalar.ToString) < 1.0 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If
        Try
            If Action = Enums.TriAction.Insert Then
                ' Example: LgID = 12 builds "values(@Code,@Name,@Description,12)", followed by the
                ' identity select.
                cmdText = "Insert into Level3(Code,L3Name,Description,L2ID) values(@Code,@Name,@Description," & LgID.ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update Level3 set "
                If Code <> " " Then cmdText &= "Code=@Code,"
                If SbName <> " " Then cmdText &= "L3Name=@Name,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                ' LgID = 0 keeps the current parent, so an update cannot set L2ID to 0.
                If LgID <> 0 Then cmdText &= "L2ID=" & LgID.ToString & ","
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                ' The ID is written straight into the text, and no dependent rows are checked
                ' before the delete.
                cmdText = "delete from Level3 where ID=" & ID.ToString
            End If
            If Action = Enums.TriAction.Delete Then
                If DELmsg Then If MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If
            Dim NewID As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@Code", Code.Trim)
                cmd.Parameters.AddWithValue("@Name", SbName.Trim)
                cmd.Parameters.AddWithValue("@Description", Description.Trim)
                ' Returns the identity only for Insert; the other actions ignore NewID.
                NewID = cmd.ExecuteScalar()
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(NewID.ToString)
            End If
            Return ID
        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            If Action <> Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same flow as stpLedger, applied to Level4; its parent column L3ID comes from SbID.
    ''' </summary>
    Friend Function stpSecondary(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal Code As String = " ", Optional ByVal ScName As String = " ", Optional ByVal Description As String = " ", Optional ByVal SbID As Long = 0, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        If Not CYear AndAlso Action = Enums.TriAction.Insert Then Return 1
        If Not CYear AndAlso Action <> Enums.TriAction.Insert Then Return ID
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Level4 where ID=" & ID.ToString
                cmd.Connection = cnn
                If Val(cmd.ExecuteScalar.ToString) < 1.0 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    ' A row that no longer exists yields 0 through the False conversion.
                    Return False
                End If
            End Using
        End If
        Try
            If Action = Enums.TriAction.Insert Then
                ' SbID is written into the text, so an unchecked 0 inserts a row with L3ID = 0.
                cmdText = "Insert into Level4(Code,L4Name,Description,L3ID) values(@Code,@Name,@Description," & SbID.ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update Level4 set "
                If Code <> " " Then cmdText &= "Code=@Code,"
                If ScName <> " " Then cmdText &= "L4Name=@Name,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                ' SbID = 0 means the parent is left as it is during Update.
                If SbID <> 0 Then cmdText &= "L3ID=" & SbID.ToString & ","
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from Level4 where ID=" & ID.ToString
            End If
            If Action = Enums.TriAction.Delete Then
                ' Setting DELmsg to False skips the prompt, so callers deleting in a loop are not
                ' asked for each row.
                If DELmsg Then If MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If
            Dim NewID As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@Code", Code.Trim)
                cmd.Parameters.AddWithValue("@Name", ScName.Trim)
                cmd.Parameters.AddWithValue("@Description", Description.Trim)
                NewID = cmd.ExecuteScalar()
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(NewID.ToString)
            End If
            Return ID
        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            If Action <> Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same flow as stpLedger, applied to Level5; its parent column L4ID comes from the L4ID
    ''' argument.
    ''' </summary>
    Friend Function stpLevel5(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal Code As String = " ", Optional ByVal L5Name As String = " ", Optional ByVal Description As String = " ", Optional ByVal L4ID As Long = 0, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        If Not CYear AndAlso Action = Enums.TriAction.Insert Then Return 1
        If Not CYear AndAlso Action <> Enums.TriAction.Insert Then Return ID
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Level5 where ID=" & ID.ToString
                cmd.Connection = cnn
                ' Val turns the count into a number, and anything below 1 means the row is
                ' missing.
                If Val(cmd.ExecuteScalar.ToString) < 1.0 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If
        Try
            If Action = Enums.TriAction.Insert Then
                cmdText = "Insert into Level5(Code,L5Name,Description,L4ID) values(@Code,@Name,@Description," & L4ID.ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update Level5 set "
                If Code <> " " Then cmdText &= "Code=@Code,"
                If L5Name <> " " Then cmdText &= "L5Name=@Name,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                ' An L4ID of 0 leaves the parent unchanged, matching the other level functions.
                If L4ID <> 0 Then cmdText &= "L4ID=" & L4ID.ToString & ","
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from Level5 where ID=" & ID.ToString
            End If
            If Action = Enums.TriAction.Delete Then
                If DELmsg Then If MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If
            Dim NewID As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@Code", Code.Trim)
                cmd.Parameters.AddWithValue("@Name", L5Name.Trim)
                cmd.Parameters.AddWithValue("@Description", Description.Trim)
                NewID = cmd.ExecuteScalar()
            End Using
            If Action = Enums.TriAction.Insert Then
                ' Val of the SCOPE_IDENTITY text gives the new Level5 ID.
                Return Val(NewID.ToString)
            End If
            Return ID
        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            If Action <> Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same flow as stpLedger, applied to Level6; its parent column L5ID comes from the L5ID
    ''' argument.
    ''' </summary>
    Friend Function stpLevel6(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal Code As String = " ", Optional ByVal L6Name As String = " ", Optional ByVal Description As String = " ", Optional ByVal L5ID As Long = 0, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        If Not CYear AndAlso Action = Enums.TriAction.Insert Then Return 1
        If Not CYear AndAlso Action <> Enums.TriAction.Insert Then Return ID
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Level6 where ID=" & ID.ToString
                cmd.Connection = cnn
                If Val(cmd.ExecuteScalar.ToString) < 1.0 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If
        Try
            If Action = Enums.TriAction.Insert Then
                ' The batch inserts one row and then selects its identity, which ExecuteScalar
                ' returns below.
                cmdText = "Insert into Level6(Code,L6Name,Description,L5ID) values(@Code,@Name,@Description," & L5ID.ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update Level6 set "
                If Code <> " " Then cmdText &= "Code=@Code,"
                If L6Name <> " " Then cmdText &= "L6Name=@Name,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                If L5ID <> 0 Then cmdText &= "L5ID=" & L5ID.ToString & ","
                ' Without this trim, the final comma would come right before "where" and the
                ' statement would fail.
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from Level6 where ID=" & ID.ToString
            End If
            If Action = Enums.TriAction.Delete Then
                If DELmsg Then If MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If
            Dim NewID As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@Code", Code.Trim)
                cmd.Parameters.AddWithValue("@Name", L6Name.Trim)
                cmd.Parameters.AddWithValue("@Description", Description.Trim)
                NewID = cmd.ExecuteScalar()
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(NewID.ToString)
            End If
            Return ID
        Catch ex As SqlException
            ' The caught error becomes a message box plus a 0 result, so callers must treat 0 as
            ' failure.
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            If Action <> Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' No picks the level: with No = 4 the table is L4History and its parent column is L4ID.
    ''' Returns the new ID after Insert and ID after Update or Delete. Returns 0 after a refusal, a
    ''' declined prompt, a missing row or a caught SQL error.
    ''' </summary>
    Friend Function stpLHistory(ByVal No As Integer, ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal DocID As Long = 0, Optional ByVal Amount As Double = 0, Optional ByVal Description As String = " ", Optional ByVal LID As Long = 0, Optional ByVal SerialNo As String = " ", Optional ByVal RDate As String = " ", Optional ByVal BName As String = " ", Optional ByVal AccNo As String = " ", Optional ByVal AccOwner As String = " ", Optional ByVal State As Integer = -1, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        ' The CYear gate works as in the level functions: 1 for Insert and ID otherwise, with no
        ' database work.
        If Not CYear AndAlso Action = Enums.TriAction.Insert Then Return 1
        If Not CYear AndAlso Action <> Enums.TriAction.Insert Then Return ID
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlCommand
                ' No is spliced into the table name, so No = 4 checks "L4History".
                cmd.CommandText = "select count(ID) from L" & No & "History where ID=" & ID.ToString
                cmd.Connection = cnn
                If Val(cmd.ExecuteScalar.ToString) < 1.0 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If
        Try
            If Action = Enums.TriAction.Insert Then
                ' Example: No = 5, DocID = 3, Amount = 1250.5, LID = 9, State = 0 gives
                ' "values(3,1250.5,@Description,9,@SerialNo,@RDate,@BName,@AccNo,@AccOwner,0)"
                ' into L5History. The invariant culture keeps "." as the decimal mark under any
                ' regional setting.
                cmdText = "Insert into L" & No & "History(DocID,Amount,Description,L" & No & "ID,SerialNo,RDate,BName,AccNo,AccOwner,State) values(" & DocID.ToString & "," & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",@Description," & LID.ToString & ",@SerialNo,@RDate,@BName,@AccNo,@AccOwner," & State.ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                ' Only the fields given a value other than their default are set.
                cmdText = "Update L" & No & "History set "
                ' Each numeric field has its own skip value: 0 for DocID, Amount and LID, and -1
                ' for State. An update therefore cannot set Amount to 0 or below, but it can set
                ' State to 0.
                If DocID > 0 Then cmdText &= "DocID=" & DocID.ToString & ","
                If Amount > 0 Then cmdText &= "Amount=" & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If Description <> " " Then cmdText &= "Description=@Description,"
                ' The parent column name follows No, so No = 5 writes "L5ID=".
                If LID > 0 Then cmdText &= "L" & No & "ID=" & LID.ToString & ","
                If SerialNo <> " " Then cmdText &= "SerialNo=@SerialNo,"
                If RDate <> " " Then cmdText &= "RDate=@RDate,"
                If BName <> " " Then cmdText &= "BName=@BName,"
                If AccNo <> " " Then cmdText &= "AccNo=@AccNo,"
                If AccOwner <> " " Then cmdText &= "AccOwner=@AccOwner,"
                ' State is skipped only at -1 or below, so 0 is a real value here.
                If State > -1 Then cmdText &= "State=" & State.ToString & ","
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                ' Before a delete, looks the ID up in vewRCCheck; any matching row blocks the
                ' delete.
                Dim rdr As SqlDataReader
                Using cmd As New SqlCommand
                    cmd.CommandText = "select OSanadID,DID from vewRCCheck where ID=" & ID.ToString
                    cmd.Connection = cnn
                    rdr = cmd.ExecuteReader
                End Using
                Try
                    If rdr.Read Then
                        ' A DID of -9 picks the first refusal text and any other DID picks the
                        ' second. Both texts show OSanadID, and both paths return 0.
                        If rdr("DID") = -9 Then
                            MsgBox("امکان حذف چك وجود ندارد" & vbCrLf & "اين چک توسط سند " & rdr("OSanadID") & " پاس شده است" & vbCrLf & "جهت حذف این چک ابتدا باید چک پاس شده را به دریافت شده تبدیل کنید", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                            Return False
                        Else
                            MsgBox("امکان حذف چك وجود ندارد" & vbCrLf & "اين چک توسط سند " & rdr("OSanadID") & " خرج شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                            Return False
                        End If
                    End If
                Finally
                    ' Closes the reader on both refusal returns and on the path where no row was
                    ' found.
                    rdr.Close()
                End Try
                ' The delete runs against RCheque by ID, whatever value No has.
                cmdText = "delete from RCheque where ID=" & ID.ToString
            End If
            If Action = Enums.TriAction.Delete Then
                ' The confirmation appears only after the view check has found no blocking row.
                If DELmsg Then If MsgBox("آیا مطمئن به حذف چك انتخاب شده هستید؟", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If
            Dim NewID As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnn
                cmd.Parameters.AddWithValue("@Description", Description.Trim)
                cmd.Parameters.AddWithValue("@SerialNo", SerialNo.Trim)
                ' Unlike the other text values, RDate is not trimmed, so the " " default is stored
                ' as a space on Insert.
                cmd.Parameters.AddWithValue("@RDate", RDate)
                cmd.Parameters.AddWithValue("@BName", BName.Trim)
                cmd.Parameters.AddWithValue("@AccNo", AccNo.Trim)
                cmd.Parameters.AddWithValue("@AccOwner", AccOwner.Trim)
                ' A single ExecuteScalar runs the insert, update or delete. Only the Insert batch
                ' returns a value.
                NewID = cmd.ExecuteScalar()
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(NewID.ToString)
            End If
            ' Update and Delete return the caller's ID unchanged.
            Return ID
        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            If Action <> Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            ' Any caught SqlException ends with 0, after the message for the action that failed.
            Return 0
        End Try
    End Function

#End Region

End Module
