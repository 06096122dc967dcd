' Inserts, updates and deletes rows of the Sanad, SHistory, Money and Users tables, and writes
' audit rows to UsersLog. The SQL text is built into the shared cmdText and run on cnnAccounting,
' or on a connection the caller passes in for SHistory. Each stp routine takes a TriAction and
' returns early when CYear is False. On update it first checks that the row still exists, and
' before a delete it asks for confirmation unless DELmsg is False. It returns the new or affected
' ID, and usually 0 when it is cancelled, blocked or catches a SqlException. Optional arguments
' use sentinels (" " for strings, 0 or -1 for IDs) that mean leave this column unchanged, and
' Option Compare Text makes those string tests and the date comparison ignore case.
Option Compare Text
Imports System.Data.SqlClient

Partial Module modTables
    ''' <summary>
    ''' Declared without a return type, so the caller gets nothing useful back. The time literal
    ''' keeps the first eight characters of TimeOfDay, the hh:mm:ss part, dropping fractional
    ''' seconds. The default " " description is trimmed to an empty string before it is stored.
    ''' </summary>
    Friend Function InsertToLog(Optional ByVal Description As String = " ", Optional ByVal Status As Integer = 0)
        ' This overwrites the shared cmdText, so callers must have copied their own statement into
        ' a command before calling here, as stpD does.
        cmdText = "Insert into UsersLog(IDate,ITime,Description,Status,UserID) values('" & ZalleNix.Utility.PersianDate.NowDate & "','" & Now.TimeOfDay.ToString.Substring(0, 8) & "',@Description," & Status.ToString & "," & CurrentUser_Value.ToString & ")"
        Using cmd As New SqlCommand
            cmd.CommandText = cmdText
            cmd.Connection = cnnAccounting
            cmd.Parameters.AddWithValue("@Description", Description.Trim)
            cmd.ExecuteNonQuery()
        End Using
    End Function
    ''' <summary>
    ''' Returns the new Sanad ID on insert and the given ID on update or delete. It returns -1 when
    ''' the back-dating check refuses, and 0 (Return False converts to 0 in a Long function) when
    ''' the row is locked, missing, blocked, cancelled or fails.
    ''' </summary>
    Friend Function stpD(ByVal Action As TriAction, Optional IDate As String = " ", Optional ByVal PID As Long = -1, Optional PName As String = " ", Optional Description As String = " ", Optional DID As Long = 0, Optional PtID As Long = -1, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        ' When CYear is False nothing touches the database: an insert reports 1 and other actions
        ' echo the ID back.
        If CYear = False AndAlso Action = TriAction.Insert Then Return 1
        If CYear = False AndAlso Action <> TriAction.Insert Then Return ID
        ' The date check is a text comparison against the label's text, so it orders dates only if
        ' both strings use the same fixed-width format. A blank IDate, as in the recursive delete
        ' below, skips it.
        If Not String.IsNullOrWhiteSpace(IDate) _
            AndAlso IDate < frmMain.lblNow.Text _
            AndAlso RCheck(CurrentUser_Value, 50000, True) = False _
            Then Return -1

        ' Both update and delete stop on a row whose Lock column is true. The scalar is converted
        ' to Boolean, and a missing row yields Nothing, which converts to False.
        If Action <> TriAction.Insert Then
            Using ccmd As New SqlCommand
                ccmd.CommandText = "select Lock from Sanad where ID=" & ID
                ccmd.Connection = cnnAccounting
                If ccmd.ExecuteScalar Then
                    MsgBox("امکان اصلاح/حذف این سند وجود ندارد" & vbCrLf & "این سند قفل شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If

        ' The row limit applies only when strV is blank or ends with "Demo". The new row is
        ' refused when the table already holds more than 100 rows. For example, 100 existing rows
        ' still allow one more, while 101 block it.
        If Action = TriAction.Insert AndAlso
            (String.IsNullOrWhiteSpace(strV) OrElse strV.EndsWith("Demo")) Then
            Dim count As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Sanad"
                cmd.Connection = cnnAccounting
                count = cmd.ExecuteScalar
            End Using
            If IsNothing(count) OrElse IsDBNull(count) Then count = 0
            If count > 100 Then
                MsgBox("در نسخه نمایشی نمی توانید بیش از این سند ایجاد نمایید", 16, "حسابداری فارس") : Return False
            End If
        End If

        ' If another user deleted the row in the meantime, the update is refused instead of
        ' silently affecting zero rows.
        If Action = TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Sanad where ID=" & ID.ToString
                cmd.Connection = cnnAccounting
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", 16 + 262144, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If
        Try
            If Action = TriAction.Insert Then
                ' SCOPE_IDENTITY in the same batch returns the identity created by this insert.
                ' That is why it runs through ExecuteScalar below.
                cmdText = "Insert into Sanad(IDate,ITime,PID,PName,Description,DID,UserID) values(@IDate,'" & Now.TimeOfDay.ToString.Substring(0, 8) & "'," & PID.ToString & ",@PName,@Description," & DID.ToString & "," & CurrentUser_Value.ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = TriAction.Update Then
                ' Each optional column is added only when it differs from its sentinel. UserID is
                ' always written last, so every update records the current user as the editor.
                cmdText = "Update Sanad set "
                If IDate <> " " Then cmdText &= "IDate=@IDate,"
                If PID > -1 Then cmdText &= "PID=" & PID.ToString & ","
                If PName <> " " Then cmdText &= "PName=@PName,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                If DID <> 0 Then cmdText &= "DID=" & DID.ToString & ","
                cmdText &= "UserID=" & CurrentUser_Value.ToString
                ' Each SET segment ends with a comma except the final UserID one. This trim only
                ' matters if that ordering changes.
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = TriAction.Delete Then
                Using cmd As New SqlCommand
                    ' This query looks for a linked OBHistory row whose BHistory State is 0 (or
                    ' NULL) for this Sanad. Any nonzero result blocks the delete. The query is run
                    ' a second time inside the message to show the blocking Sanad number.
                    cmd.CommandText = "select OBHistory.SanadID from OBHistory inner join BHistory on OBHistory.BHID = BHistory.ID where isnull(BHistory.State,0)=0 AND BHistory.SanadID=" & ID.ToString
                    cmd.Connection = cnnAccounting
                    Dim c = cmd.ExecuteScalar
                    If IsNothing(c) OrElse IsDBNull(c) Then c = 0
                    If c > 0 Then
                        MsgBox("امکان حذف سند وجود ندارد" & vbCrLf & "چک پرداختی توسط این سند ، توسط سند " & cmd.ExecuteScalar.ToString & " پاس شده است" & vbCrLf & "جهت حذف این سند ابتدا باید چک پرداختی را از حالت پاس شده خارج کنید", 16 + 262144, "حسابداری فارس")
                        Return False
                    End If
                End Using
                Using cmd As New SqlCommand
                    cmd.CommandText = "select OBHistory.SanadID from OBHistory inner join BHistory on OBHistory.BHID = BHistory.ID where isnull(BHistory.State,0)=1 AND BHistory.SanadID=" & ID.ToString
                    cmd.Connection = cnnAccounting
                    Dim m = cmd.ExecuteScalar
                    If IsNothing(m) OrElse IsDBNull(m) Then m = 0
                    If m > 0 Then
                        ' The linked voucher found with State 1 is deleted first, with no prompt
                        ' of its own and with a blank date, so the back-dating check is skipped
                        ' for it. Any result below 1 stops this deletion: cancelled, locked,
                        ' denied or failed. This voucher's confirmation is asked here first, so
                        ' answering No leaves the linked voucher in place.
                        If DELmsg = True AndAlso MsgBox("آیا مطمئن به حذف سند انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = vbNo Then
                            Return 0
                        End If
                        ' The user has already confirmed above, so clearing DELmsg stops the
                        ' second prompt after the checks.
                        DELmsg = False
                        If stpD(TriAction.Delete,
                               PID:=-1,
                               ID:=m,
                               DELmsg:=False) < 1 Then Return False
                    End If
                End Using
                Using cmd As New SqlCommand
                    ' Any vewRCCheck row referring to this Sanad blocks the delete. A DID of -9
                    ' selects the first message and any other value selects the second, and both
                    ' show the OSanadID.
                    cmd.CommandText = "select OSanadID,DID from vewRCCheck where SanadID=" & ID.ToString
                    cmd.Connection = cnnAccounting
                    Using rd = cmd.ExecuteReader
                        If rd.Read Then
                            If rd("DID") = -9 Then
                                MsgBox("امکان حذف سند وجود ندارد" & vbCrLf & "چک دریافتی توسط این سند ، توسط سند " & rd("OSanadID") & " پاس شده است" & vbCrLf & "جهت حذف این سند ابتدا باید چک پاس شده را به دریافت شده تبدیل کنید", 16 + 262144, "حسابداری فارس")
                            Else
                                MsgBox("امکان حذف سند وجود ندارد" & vbCrLf & "چک دریافتی توسط این سند ، توسط سند " & rd("OSanadID") & " خرج شده است", 16 + 262144, "حسابداری فارس")
                            End If
                            Return False
                        End If
                    End Using
                End Using
                ' This is assigned after the recursive stpD call has returned, because that call
                ' reuses the shared cmdText for its own delete.
                cmdText = "delete from Sanad where ID=" & ID.ToString
            End If
            ' Confirmation comes only after every blocking check, so the user is never asked about
            ' a delete that would be refused anyway. Answering No returns 0.
            If Action = TriAction.Delete Then
                If DELmsg = True AndAlso MsgBox("آیا مطمئن به حذف سند انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = vbNo Then
                    Return 0
                End If
            End If
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                ' All three parameters are added for insert and update, even when the built UPDATE
                ' omits some of them. The If(x, "") guards turn a Nothing argument into an empty
                ' string.
                If Action <> TriAction.Delete Then
                    cmd.Parameters.AddWithValue("@IDate", If(IDate, ""))
                    cmd.Parameters.AddWithValue("@PName", If(PName, "").Trim)
                    cmd.Parameters.AddWithValue("@Description", If(Description, "").Trim)
                End If
                If Action = TriAction.Insert Then ID = Val(cmd.ExecuteScalar.ToString) Else cmd.ExecuteNonQuery()
                ' Update and delete are logged with status 3 only after ExecuteNonQuery succeeds.
                ' An SqlException skips the log entry.
                If Action = TriAction.Delete Then
                    InsertToLog("حذف سند به شماره ی  " & ID.ToString, 3)
                ElseIf Action = TriAction.Update Then
                    InsertToLog("ویرایش سند به شماره ی " & ID.ToString, 3)
                End If
            End Using
            If Action = TriAction.Insert Then
                InsertToLog("ثبت سند به شماره ی  " & ID.ToString, 3)
                ' The new voucher number is the identity produced by this insert, and Val turns an
                ' empty result into 0.
                Return ID
            End If
            Return ID
        Catch ex As SqlException
            If Action = TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف سند وجود ندارد" & vbCrLf & ex.Message, 16, ex.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح سند وجود ندارد" & vbCrLf & ex.Message, 16, ex.Number)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Unlike the other routines, this one runs on the connection it is given and builds pure
    ''' numeric SQL with no parameters. It returns the new ID on insert and the passed ID otherwise,
    ''' which is 0 when deleting by SanadID with the default ID.
    ''' </summary>
    Friend Function stpSHistory(ByVal cnn As SqlConnection, ByVal Action As TriAction, ByVal SanadID As Long, Optional ByVal IVHID As Long = 0, Optional ByVal HID As Long = 0, Optional ByVal MID As Long = 0, Optional ByVal FrID As Long = 0, Optional ByVal CHID As Long = 0, Optional ByVal BHID As Long = 0, Optional ByVal OBHID As Long = 0, Optional ByVal RCID As Long = 0, Optional ByVal ORCID As Long = 0, Optional ByVal DcID As Long = 0, Optional ByVal CrID As Long = 0, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True, Optional ByVal DelBySanadID As TriState = TriState.False) As Long
        If CYear = False AndAlso Action = TriAction.Insert Then Return 1
        If CYear = False AndAlso Action <> TriAction.Insert Then Return ID
        If Action = TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from SHistory where ID=" & ID.ToString
                cmd.Connection = cnn
                ' Val of the count text turns the scalar into a number. A count of 0 means the row
                ' is gone, so the update returns 0.
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", 16 + 262144, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Try
            If Action = TriAction.Insert Then
                ' An insert writes all twelve link columns as given, so omitted links are stored
                ' as 0.
                cmdText = "Insert into SHistory(SanadID,IVHID,HID,MID,FrID,CHID,BHID,OBHID,RCID,ORCID,DcID,CrID) values(" & SanadID.ToString & "," & IVHID.ToString & "," & HID.ToString & "," & MID.ToString & "," & FrID.ToString & "," & CHID.ToString & "," & BHID.ToString & "," & OBHID.ToString & "," & RCID.ToString & "," & ORCID.ToString & "," & DcID.ToString & "," & CrID.ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = TriAction.Update Then
                cmdText = "Update SHistory set "
                ' On update, a link column is set only when nonzero (SanadID only when positive),
                ' so a link can't be cleared back to 0 through this routine.
                If SanadID > 0 Then cmdText &= "SanadID=" & SanadID.ToString & ","
                If IVHID <> 0 Then cmdText &= "IVHID=" & IVHID.ToString & ","
                If HID <> 0 Then cmdText &= "HID=" & HID.ToString & ","
                If MID <> 0 Then cmdText &= "MID=" & MID.ToString & ","
                If FrID <> 0 Then cmdText &= "FrID=" & FrID.ToString & ","
                If CHID <> 0 Then cmdText &= "CHID=" & CHID.ToString & ","
                If BHID <> 0 Then cmdText &= "BHID=" & BHID.ToString & ","
                If OBHID <> 0 Then cmdText &= "OBHID=" & OBHID.ToString & ","
                If RCID <> 0 Then cmdText &= "RCID=" & RCID.ToString & ","
                If ORCID <> 0 Then cmdText &= "ORCID=" & ORCID.ToString & ","
                If DcID <> 0 Then cmdText &= "DcID=" & DcID.ToString & ","
                If CrID <> 0 Then cmdText &= "CrID=" & CrID.ToString & ","
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = TriAction.Delete Then
                ' TriState.True removes every history row of the Sanad, and UseDefault requires
                ' both ID and SanadID to match. The default False deletes by ID alone.
                If DelBySanadID = TriState.True Then
                    cmdText = "delete from SHistory where SanadID=" & SanadID.ToString
                ElseIf DelBySanadID = TriState.UseDefault Then
                    cmdText = "delete from SHistory where ID=" & ID.ToString & " and SanadID=" & SanadID.ToString
                Else
                    cmdText = "delete from SHistory where ID=" & ID.ToString
                End If
            End If

            If Action = TriAction.Delete Then
                ' The prompt runs after the statement is built but before it executes, so
                ' answering No returns 0 and nothing is deleted.
                If DELmsg = True AndAlso MsgBox("آیا مطمئن به حذف جزئيات سند هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = vbNo Then Return 0
            End If

            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnn
                If Action = TriAction.Insert Then ID = Val(cmd.ExecuteScalar.ToString) Else cmd.ExecuteNonQuery()
            End Using
            Return ID
        Catch ex As SqlException 'when an error occur
            If Action = TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف جزئيات سند وجود ندارد" & vbCrLf & ex.Message, 16, ex.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح جزئيات سند وجود ندارد" & vbCrLf & ex.Message, 16, ex.Number)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns the new Money ID on insert, the passed ID on update or delete, and 0 on a missing
    ''' row, cancellation or SQL error.
    ''' </summary>
    Friend Function stpMoney(ByVal Action As TriAction, Optional ByVal SanadID As Long = 0, Optional ByVal PID As Long = 0, Optional ByVal Amount As Double = 0.0, Optional ByVal Description As String = " ", Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        If CYear = False AndAlso Action = TriAction.Insert Then Return 1
        If CYear = False AndAlso Action <> TriAction.Insert Then Return ID
        If Action = TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Money where ID=" & ID.ToString
                cmd.Connection = cnnAccounting
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", 16 + 262144, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Try
            If Action = TriAction.Insert Then
                ' InvariantCulture keeps a decimal point in the SQL literal whatever the user's
                ' locale. For example, 1234.5 is written as 1234.5, not 1234,5.
                cmdText = "Insert into Money(SanadID,PID,Amount,Description) values(" & SanadID.ToString & "," & PID.ToString & "," & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",@Description);select SCOPE_IDENTITY()"
            ElseIf Action = TriAction.Update Then
                cmdText = "Update Money set "
                If SanadID > 0 Then cmdText &= "SanadID=" & SanadID.ToString & ","
                If PID > 0 Then cmdText &= "PID=" & PID.ToString & ","
                ' Because 0 is the sentinel, an update can't set Amount to zero.
                If Amount <> 0 Then cmdText &= "Amount=" & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                ' Description is appended last and without a comma, so the trim below removes only
                ' a comma left by a preceding numeric column.
                If Description <> " " Then cmdText &= "Description=@Description"
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = TriAction.Delete Then
                cmdText = "delete from Money where ID=" & ID.ToString
            End If
            If Action = TriAction.Delete Then
                If DELmsg = True AndAlso MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = vbNo Then Return 0
            End If
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                If Action <> TriAction.Delete Then
                    ' On insert the description is stored untrimmed, while an update trims it.
                    cmd.Parameters.AddWithValue("@Description", If(Action = TriAction.Insert, If(Description, ""), If(Description, "").Trim))
                End If
                If Action = TriAction.Insert Then ID = Val(cmd.ExecuteScalar.ToString) Else cmd.ExecuteNonQuery()
            End Using
            Return ID
        Catch ex As SqlException 'when an error occur
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح سرمايه وجود ندارد" & vbCrLf & ex.Message, 16, ex.Number)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns the new user ID on insert, the passed ID on update or delete, and 0 on a missing
    ''' row, cancellation or SQL error.
    ''' </summary>
    Friend Function stpUsers(ByVal Action As TriAction, Optional ByVal UName As String = " ", Optional ByVal UPass As String = " ", Optional ByVal Active As Boolean = True, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        If CYear = False AndAlso Action = TriAction.Insert Then Return 1
        If CYear = False AndAlso Action <> TriAction.Insert Then Return ID
        If Action = TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Users where ID=" & ID.ToString
                cmd.Connection = cnnAccounting
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", 16 + 262144, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Try
            If Action = TriAction.Insert Then
                ' CInt(True) is -1, so multiplying by -1 stores 1 for active and 0 for inactive.
                ' On insert the password alone goes to TH, because the ID does not exist yet.
                cmdText = "Insert into Users(UName,UPass,Active) values(@UName,'" & TH(UPass.Trim, strH) & "'," & (CInt(Active) * -1).ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = TriAction.Update Then
                cmdText = "Update Users set "
                If UName <> " " Then cmdText &= "UName=@UName,"
                ' On update, the ID text is prefixed to the trimmed password before it goes to TH.
                ' An insert passes the password alone.
                If UPass <> " " Then cmdText &= "UPass='" & TH(ID & UPass.Trim, strH) & "',"
                ' Active is always written, so callers must pass the user's current state.
                ' Otherwise the default True reactivates the account.
                cmdText &= "Active=" & (CInt(Active) * -1).ToString
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = TriAction.Delete Then
                cmdText = "delete from Users where ID=" & ID.ToString
            End If
            If Action = TriAction.Delete Then
                If DELmsg = True AndAlso MsgBox("آیا مطمئن به حذف کاربر انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = vbNo Then Return 0
            End If
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                If Action <> TriAction.Delete Then
                    ' The @UName parameter is added even when UName is the " " sentinel and the
                    ' UPDATE does not reference it.
                    cmd.Parameters.AddWithValue("@UName", If(UName, "").Trim)
                End If
                If Action = TriAction.Insert Then ID = Val(cmd.ExecuteScalar.ToString) Else cmd.ExecuteNonQuery()
            End Using
            Return ID
        Catch ex As SqlException 'when an error occur
            If Action = TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف كاربر وجود ندارد" & vbCrLf & ex.Message, 16, ex.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح كاربر وجود ندارد" & vbCrLf & ex.Message, 16, ex.Number)
            End If
            Return 0

        End Try
    End Function

End Module
