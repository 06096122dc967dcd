' Helpers that insert, update or delete rows in the URestriction, InVoice, IVHistory and Credit
' tables over the shared cnnAccounting connection, building each statement in the shared cmdText
' variable and running it at once. Each routine returns early with no database work when CYear is
' False. Updates first check that the row still exists, deletes can ask the user to confirm, and
' SQL errors are caught and shown in a message box. Inserts return the new identity, updates and
' deletes return the ID passed in, and a refusal or error returns 0 (Nothing as Long). Option
' Compare Text makes the sentinel string checks below case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports Accounting.Enums
Imports System.Math
Partial Module modTables
    ''' <summary>
    ''' Adds or removes a user's restriction rows in URestriction; the UID is returned so a caller
    ''' can chain on it.
    ''' </summary>
    Friend Function stpURestriction(
        ByVal Action As Enums.TriAction,
        Optional ByVal UID As Long = 0,
        Optional ByVal RID As Long = 0) As Long
        ' When CYear is False nothing reaches the database: inserts report 1 and other actions
        ' echo the UID back, so callers continue as if the write had worked.
        If CYear = False And Action = Enums.TriAction.Insert Then Return 1
        If CYear = False And Action <> Enums.TriAction.Insert Then Return UID

        Try
            If Action = Enums.TriAction.Insert Then
                ' The second column stores the result of modPass.TH on the UID and RID digits
                ' joined together (for example UID 5 and RID 12 give "512") with strH, so RID is
                ' not written as a plain value.
                cmdText = "Insert into URestriction(" &
                    "UID,RID" &
                    ") values(" & UID.ToString & ",'" &
                    modPass.TH(CStr(UID) & CStr(RID), strH) & "')"
            ElseIf Action = Enums.TriAction.Delete Then
                ' Removes every restriction row of the user at once, not a single UID/RID pair.
                cmdText = "delete from URestriction where UID=" & UID.ToString
            End If
            ' The command borrows the shared connection and does not open or close it, so
            ' cnnAccounting must already be open.
            Using cmd As New SqlClient.SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                cmd.ExecuteNonQuery()
            End Using
            Return UID
        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف مجوز وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح مجوز وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            End If
            ' Nothing converts to 0 for a Long, which is what callers receive after an error.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes one InVoice row; optional arguments carry sentinel defaults (" " for text, -1 or 0
    ''' for numbers) that an update reads as "leave this column unchanged".
    ''' </summary>
    Friend Function stpInVoice(
        ByVal Action As Enums.TriAction,
        Optional ByVal SanadID As Long = 0,
        Optional ByVal PID As Long = -1,
        Optional ByVal PName As String = " ",
        Optional ByVal Code As Long = 0,
        Optional ByVal Description As String = " ",
        Optional ByVal IsQ As String = "",
        Optional ByVal DID As Integer = 0,
        Optional ByVal Main As Boolean = True,
        Optional ByVal MtID As Long = -1,
        Optional ByVal MtPercent As Double = -1,
        Optional ByVal driverId As Long = 0,
        Optional ByVal PDName As String = "",
        Optional ByVal bnf As Boolean = True,
        Optional ByVal Lock As Boolean = False,
        Optional ByVal Price2 As String = "",
        Optional ByVal ID As Long = 0,
        Optional ByVal DELmsg As Boolean = True) As Long
        ' Same CYear short-circuit as the other routines: no database work, 1 for inserts, the
        ' given ID otherwise.
        If CYear = False And Action = Enums.TriAction.Insert Then Return 1
        If CYear = False And Action <> Enums.TriAction.Insert Then Return ID

        ' This existence check runs outside the Try block, so an SqlException raised here reaches
        ' the caller instead of the message box below.
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlClient.SqlCommand
                cmd.CommandText = "select count(ID) from InVoice where ID=" & ID.ToString
                cmd.Connection = cnnAccounting
                ' count(ID) is 0 when another user has deleted the row, and the update is refused
                ' with 0 returned.
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return Nothing
                End If
            End Using
        End If

        Try
            ' Free text goes through parameters, while numbers are spliced in; Main, bnf and Lock
            ' become 1 or 0 because True is -1 in VB and is negated (-True = 1, -False = 0).
            ' SCOPE_IDENTITY returns the identity of the row just inserted.
            If Action = Enums.TriAction.Insert Then
                cmdText = "Insert into InVoice(" &
                    "SanadID,PID,PName,Code,Description,IsQ,DID,Main,MtID,MtPercent,DriverId,PDName,bnf,Lock,Price2" &
                    ") values(" & SanadID.ToString & "," & PID.ToString & ",@PName," & Code.ToString & "," &
                    "@Description,@IsQ," & DID.ToString & "," & (-Main).ToString & "," & MtID.ToString & "," & MtPercent.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                    driverId.ToString & ",@PDName," & (-bnf).ToString & "," & (-Lock).ToString & ",@Price2);select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                ' Each column is added only when its argument differs from the sentinel default,
                ' so a caller passes just the fields it wants changed.
                cmdText = "Update InVoice set "
                If SanadID > 0 Then cmdText &= "SanadID=" & SanadID.ToString & ","
                If PID > -1 Then cmdText &= "PID=" & PID.ToString & ","
                ' Comparison with a single space is the "unchanged" test; an empty string is not
                ' the sentinel and would blank the column.
                If PName <> " " Then cmdText &= "PName=@PName,"
                ' Price2 defaults to "" rather than " ", so an update that omits it still writes
                ' Price2, as an empty string.
                If Price2 <> " " Then cmdText &= "Price2=@Price2,"
                If Code > 0 Then cmdText &= "Code=" & Code.ToString & ","
                If Description <> " " Then cmdText &= "Description=@Description,"
                If DID <> 0 Then cmdText &= "DID=" & DID.ToString & ","
                If MtID > -1 Then cmdText &= "MtID=" & MtID.ToString & ","
                ' Invariant formatting keeps the decimal point a dot, so a value such as 12.5
                ' stays valid SQL under a culture that uses another separator.
                If MtPercent > -1 Then cmdText &= "MtPercent=" & MtPercent.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                ' driverId defaults to 0, which passes the > -1 test, so DriverID is written on
                ' every update and becomes 0 when the caller leaves it out.
                If driverId > -1 Then cmdText &= "DriverID=" & driverId.ToString & ","
                ' PDName, Lock and Main are always written; IsQ and bnf are set only on insert and
                ' are never changed by an update.
                cmdText &= "PDName=@PDName,"
                cmdText &= "Lock=" & (-Lock).ToString & ","
                cmdText &= "Main=" & (-Main).ToString
                ' Main is appended last without a comma, so this trim matters only if that final
                ' assignment is moved or made conditional.
                If cmdText.EndsWith(",") Then
                    cmdText = cmdText.Remove(cmdText.Length - 1)
                End If
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from InVoice where ID=" & ID.ToString
            End If

            ' The prompt comes after the SQL is built but before it runs; DefaultButton2 makes No
            ' the default, and DELmsg = False skips the question for batch deletes.
            If Action = Enums.TriAction.Delete Then
                If DELmsg = True AndAlso MsgBox("آیا مطمئن به حذف فاكتور انتخاب شده هستید؟", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "حسابداری فارس") = MsgBoxResult.No Then
                    Return Nothing
                End If
            End If
            Using Cmd As New SqlClient.SqlCommand
                Cmd.CommandText = cmdText
                Cmd.Connection = cnnAccounting
                ' All five parameters are added whatever the action, and a Nothing string is
                ' turned into "" first; parameters the statement does not use are ignored by SQL
                ' Server.
                Cmd.Parameters.AddWithValue("@PName", If(PName, "").Trim)
                Cmd.Parameters.AddWithValue("@Description", If(Description, "").Trim)
                Cmd.Parameters.AddWithValue("@IsQ", If(IsQ, "").Trim)
                Cmd.Parameters.AddWithValue("@PDName", If(PDName, ""))
                Cmd.Parameters.AddWithValue("@Price2", If(Price2, "").Trim)
                ' Val turns the identity returned by ExecuteScalar into the new ID, while updates
                ' and deletes keep the ID that was passed in.
                If Action = Enums.TriAction.Insert Then ID = Val(Cmd.ExecuteScalar.ToString) Else Cmd.ExecuteNonQuery()
            End Using
            Return ID
        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف فاكتور وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح فاكتور وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            End If
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The warehouse and department limits an invoice line must pass to be written; says why not
    ''' when it fails.
    ''' </summary>
    Friend Function IVHistoryLimits(ByVal SID As Long, ByVal PtID As Long) As Boolean
        ' strV is padded to 20 characters with "0", so a short strV enables both checks; the
        ' character at index 2 controls the storage check. For example "1101" has '0' there, so
        ' the check runs, and '1' at index 3 skips the part check.
        If strV.PadRight(20, "0").Substring(2, 1) <> 1 Then
            Using cmd As New SqlClient.SqlCommand
                cmd.CommandText = "select min(ID) from Storage"
                cmd.Connection = cnnAccounting
                ' Only the Storage row with the lowest ID is accepted; SID 0 is exempt. If the
                ' table is empty, min returns DBNull, whose empty text makes Val give 0.
                If SID > 0 AndAlso Val(cmd.ExecuteScalar.ToString) <> SID Then
                    MsgBox("امكان وارد نمودن اطلاعات در اين انبار وجود ندارد", MsgBoxStyle.Critical, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If

        ' The character at index 3 controls the same single-row rule for Part, and here PtID is
        ' compared with no exemption for 0.
        If strV.PadRight(20, "0").Substring(3, 1) <> 1 Then
            Using cmd As New SqlClient.SqlCommand
                cmd.CommandText = "select min(ID) from Part"
                cmd.Connection = cnnAccounting
                If Val(cmd.ExecuteScalar.ToString) <> PtID Then
                    MsgBox("امكان وارد نمودن اطلاعات در اين بخش وجود ندارد", MsgBoxStyle.Critical, "حسابداری فارس")
                    Return False
                End If
            End Using
        End If
        ' Reached when both checks pass or are switched off by strV.
        Return True
    End Function

    ''' <summary>
    ''' Writes one invoice line into IVHistory, using the same sentinel defaults as stpInVoice; IVID
    ''' links the line to its InVoice row.
    ''' </summary>
    Friend Function stpIVHistory(
        ByVal Action As Enums.TriAction,
                        Optional ByVal FiMain As Double = -1,
                        Optional ByVal currency As Double = 0,
                        Optional ByVal Currency_id As Integer = -1,
                        Optional ByVal Tedad As Single = 0,
                        Optional ByVal Fi As Double = -1,
                        Optional ByVal Prop1 As String = " ",
                        Optional ByVal Prop2 As String = " ",
                        Optional ByVal Prop3 As String = " ",
                        Optional ByVal Prop4 As String = " ",
                        Optional ByVal Prop5 As String = " ",
                        Optional ByVal Prop6 As String = " ",
                        Optional ByVal Description As String = " ",
                        Optional ByVal GID As Long = 0,
                        Optional ByVal SID As Long = 0,
                        Optional ByVal PtID As Long = 0,
                        Optional ByVal IVID As Long = 0,
                        Optional ByVal FiNP As Double = -1,
                        Optional ByVal Rial As Boolean = False,
                        Optional ByVal DiscountedFi As Double = -1,
                        Optional ByVal MtPercent As Double = -1,
                        Optional ByVal BaseQuantity As Double? = Nothing,
                        Optional ByVal Oft As Double? = Nothing,
                        Optional ByVal ID As Long = 0,
                        Optional ByVal DELmsg As Boolean = True) As Long
        If CYear = False And Action = Enums.TriAction.Insert Then Return 1
        If CYear = False And Action <> Enums.TriAction.Insert Then Return ID

        ' The storage and part limits are checked on insert and update only, so a line can always
        ' be deleted; a refusal returns 0 after IVHistoryLimits has shown its message.
        If Action <> Enums.TriAction.Delete AndAlso Not IVHistoryLimits(SID, PtID) Then Return Nothing

        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlClient.SqlCommand
                cmd.CommandText = "select count(ID) from IVHistory where ID=" & ID.ToString
                cmd.Connection = cnnAccounting
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return Nothing
                End If
            End Using
        End If

        Try
            If Action = Enums.TriAction.Insert Then
                ' The nullable BaseQuantity and Oft become either an invariant-formatted number or
                ' the SQL keyword null; for example 2.5 becomes "2.5" and Nothing becomes null.
                cmdText = "Insert into IVHistory(" &
                    "Currency,Currency_id,FiMain,Tedad,Fi,FiNP,DiscountedFi," &
                    "Prop1,Prop2,Prop3,Prop4,Prop5,Prop6,Description,GID,SID,PtID,IVID,Rial,MtPercent,BaseQuantity,Oft" &
                    ") values(" & currency.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Currency_id.ToString & "," &
                    FiMain.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Tedad.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Fi.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & FiNP.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & DiscountedFi.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                    "@Prop1,@Prop2,@Prop3,@Prop4,@Prop5,@Prop6," &
                    "@Description," & GID.ToString & "," & SID.ToString & "," & PtID.ToString & "," &
                    IVID.ToString & "," & Val(Rial).ToString & "," & MtPercent.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Convert.ToString(IIf(BaseQuantity.HasValue, BaseQuantity, "null"), System.Globalization.CultureInfo.InvariantCulture) & "," & Convert.ToString(IIf(Oft.HasValue, Oft, "null"), System.Globalization.CultureInfo.InvariantCulture) & ");select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update IVHistory set "
                ' Numeric fields are skipped when they hold their defaults (0 for currency and
                ' Tedad, -1 for the Fi values), so an update cannot set Tedad or Currency to 0.
                If currency <> 0 Then cmdText &= "Currency=" & currency.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If Currency_id <> -1 Then cmdText &= "Currency_id=" & Currency_id.ToString & ","
                If FiMain > -1 Then cmdText &= "FiMain=" & FiMain.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If Tedad <> 0 Then cmdText &= "Tedad=" & Tedad.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If Fi > -1 Then cmdText &= "Fi=" & Fi.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If FiNP > -1 Then cmdText &= "FiNP=" & FiNP.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If DiscountedFi > -1 Then cmdText &= "DiscountedFi=" & DiscountedFi.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                ' The Prop fields follow the single-space rule: " " leaves the column alone, while
                ' any other text, including "", is trimmed and written.
                If Prop1 <> " " Then cmdText &= "Prop1=@Prop1,"
                If Prop2 <> " " Then cmdText &= "Prop2=@Prop2,"
                If Prop3 <> " " Then cmdText &= "Prop3=@Prop3,"
                If Prop4 <> " " Then cmdText &= "Prop4=@Prop4,"
                If Prop5 <> " " Then cmdText &= "Prop5=@Prop5,"
                If Prop6 <> " " Then cmdText &= "Prop6=@Prop6,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                If GID <> 0 Then cmdText &= "GID=" & GID.ToString & ","
                If SID <> 0 Then cmdText &= "SID=" & SID.ToString & ","
                If PtID <> 0 Then cmdText &= "PtID=" & PtID.ToString & ","
                If IVID > 0 Then cmdText &= "IVID=" & IVID.ToString & ","
                If MtPercent > -1 Then cmdText &= "MtPercent=" & MtPercent.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                ' A nullable left as Nothing is skipped, so an update cannot clear BaseQuantity or
                ' Oft back to null.
                If BaseQuantity.HasValue Then cmdText &= "BaseQuantity=" & BaseQuantity.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If Oft.HasValue Then cmdText &= "Oft=" & Oft.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                ' Rial is always written, so callers that update other fields must pass its
                ' current value or it falls back to False.
                cmdText &= "Rial=" & Val(Rial).ToString
                If cmdText.EndsWith(",") Then
                    cmdText = cmdText.Remove(cmdText.Length - 1)
                End If
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from IVHistory where ID=" & ID.ToString
            End If

            ' Same confirmation as for invoices, with DELmsg = False skipping the prompt.
            If Action = Enums.TriAction.Delete Then
                If DELmsg = True AndAlso MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "حسابداری فارس") = MsgBoxResult.No Then
                    Return Nothing
                End If
            End If
            Using Cmd As New SqlClient.SqlCommand
                Cmd.CommandText = cmdText
                Cmd.Connection = cnnAccounting
                ' Each text parameter is coalesced from Nothing to "" and trimmed before binding,
                ' matching the text stored on insert.
                Cmd.Parameters.AddWithValue("@Prop1", If(Prop1, "").Trim)
                Cmd.Parameters.AddWithValue("@Prop2", If(Prop2, "").Trim)
                Cmd.Parameters.AddWithValue("@Prop3", If(Prop3, "").Trim)
                Cmd.Parameters.AddWithValue("@Prop4", If(Prop4, "").Trim)
                Cmd.Parameters.AddWithValue("@Prop5", If(Prop5, "").Trim)
                Cmd.Parameters.AddWithValue("@Prop6", If(Prop6, "").Trim)
                Cmd.Parameters.AddWithValue("@Description", If(Description, "").Trim)
                ' On insert the returned identity replaces the ID argument, which is what the
                ' caller receives.
                If Action = Enums.TriAction.Insert Then ID = Val(Cmd.ExecuteScalar.ToString) Else Cmd.ExecuteNonQuery()
            End Using
            Return ID
        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            End If
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes one Credit row linked to a document by SanadID and to PID, with the same sentinel
    ''' rules as the routines above.
    ''' </summary>
    Friend Function stpCredit(
       ByVal Action As Enums.TriAction,
                       Optional ByVal SanadID As Long = 0,
                       Optional ByVal PID As Long = 0,
                       Optional ByVal Amount As Double = 0,
                       Optional ByVal RDate As String = " ",
                       Optional ByVal Description As String = " ",
                       Optional ByVal Active As Boolean = True,
                       Optional ByVal ID As Long = 0,
                        Optional ByVal DELmsg As Boolean = True) As Long
        If CYear = False And Action = Enums.TriAction.Insert Then Return 1
        If CYear = False And Action <> Enums.TriAction.Insert Then Return ID

        ' The existence check again runs outside the Try, so its own SQL errors go to the caller.
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlClient.SqlCommand
                cmd.CommandText = "select count(ID) from Credit where ID=" & ID.ToString
                cmd.Connection = cnnAccounting
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return Nothing
                End If
            End Using
        End If

        Try
            ' Amount is formatted invariantly, while RDate and Description go through parameters.
            If Action = Enums.TriAction.Insert Then
                cmdText = "Insert into Credit(" &
                    "SanadID,PID,Amount,RDate,Description,Active" &
                    ") values(" & SanadID.ToString & "," & PID.ToString & "," &
                    Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",@RDate,@Description," &
                    Val(Active).ToString & ");select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                ' Amount 0 and PID 0 mean "unchanged", so neither can be set to zero through an
                ' update.
                cmdText = "Update Credit set "
                If SanadID > 0 Then cmdText &= "SanadID=" & SanadID.ToString & ","
                If PID <> 0 Then cmdText &= "PID=" & PID.ToString & ","
                If Amount <> 0 Then cmdText &= "Amount=" & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If RDate <> " " Then cmdText &= "RDate=@RDate,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                ' Active is written on every update, so omitting it resets the row to True.
                cmdText &= "Active=" & Val(Active).ToString
                If cmdText.EndsWith(",") Then
                    cmdText = cmdText.Remove(cmdText.Length - 1)
                End If
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from Credit where ID=" & ID.ToString
            End If

            If Action = Enums.TriAction.Delete Then
                If DELmsg = True AndAlso MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "حسابداری فارس") = MsgBoxResult.No Then
                    Return Nothing
                End If
            End If
            Using Cmd As New SqlClient.SqlCommand
                Cmd.CommandText = cmdText
                Cmd.Connection = cnnAccounting
                ' RDate is trimmed only on update; on insert it is stored exactly as passed,
                ' including surrounding spaces.
                Cmd.Parameters.AddWithValue("@RDate", If(Action = Enums.TriAction.Update, If(RDate, "").Trim, If(RDate, "")))
                Cmd.Parameters.AddWithValue("@Description", If(Description, "").Trim)
                ' The insert returns the identity from SCOPE_IDENTITY; other actions return the
                ' given ID.
                If Action = Enums.TriAction.Insert Then ID = Val(Cmd.ExecuteScalar.ToString) Else Cmd.ExecuteNonQuery()
            End Using
            Return ID
        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            End If
            ' After the message box, callers see 0 and cannot tell a failed write from a declined
            ' delete.
            Return Nothing
        End Try
    End Function

End Module
