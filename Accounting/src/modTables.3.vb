' Inserts, updates and deletes rows of the RCheque, ORCheque, Discount and Bank tables over the
' shared cnnAccounting connection, with one function per table that branches on a TriAction value.
' Each function takes the same path: early returns when CYear is False, table-specific guard
' queries that may show a message and return 0, a statement built into the shared cmdText variable
' with free text bound as SqlParameters, an optional delete confirmation, and then one
' ExecuteScalar. Inserts append select SCOPE_IDENTITY() so the scalar is the new row's ID, while
' updates and deletes return the ID passed in. Refusals, a declined confirmation or a SqlException
' return 0. Option Compare Text makes sentinel tests such as PName <> " " use text comparison
' rather than binary.
Option Compare Text

Imports System.Data.SqlClient
Imports ZalleNix.Utility

Partial Module modTables

    ''' <summary>
    ''' Writes one RCheque row. On update, a column is left unchanged when its argument keeps its
    ''' default: a single-space string, a PID, State, BID or OriginalChequeID of -1, a SanadID of 0,
    ''' or an Amount of 0 or less. On insert every column is written, so a defaulted string is
    ''' stored as the empty text that Trim makes of " ".
    ''' </summary>
    Friend Function stpRCheque(ByVal Action As Enums.TriAction, Optional ByVal SanadID As Long = 0, Optional ByVal PID As Long = -1, Optional ByVal PName As String = " ", Optional ByVal SerialNo As String = " ", Optional ByVal Amount As Double = 0, Optional ByVal RDate As String = " ", Optional ByVal BName As String = " ", Optional ByVal AccountNo As String = " ", Optional ByVal AccountOwner As String = " ", Optional ByVal State As Long = -1, Optional ByVal Description As String = " ", Optional ByVal BID As Long = -1, Optional ByVal OriginalChequeID As Long = -1, Optional ByVal ID As Long = 0, Optional DELmsg As Boolean = True) As Long
        ' When CYear is False no SQL runs for insert or update: insert reports 1 and update
        ' returns ID unchanged, while delete falls through to the normal path.
        If CYear = False And Action = Enums.TriAction.Insert Then Return 1
        If CYear = False And Action <> Enums.TriAction.Delete Then Return ID

        ' An update first confirms the row still exists. A count below 1 shows a message and
        ' returns 0 before any statement is built.
        If Action = Enums.TriAction.Update Then
            Using cmdV As New SqlCommand
                cmdV.CommandText = "select count(ID) from RCheque where ID=" & ID.ToString
                cmdV.Connection = cnnAccounting
                ' count(ID) always yields one value, and Val of its text turns 0 into a failing
                ' test.
                If Val(cmdV.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbNewLine & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Try
            ' Only user text goes into prms; numbers are written straight into cmdText. The list
            ' is bound to the command just before execution.
            Dim prms As New List(Of SqlParameter)
            If Action = Enums.TriAction.Insert Then
                ' Amount is formatted with the invariant culture, so 12.5 is written as 12.5 and
                ' not as 12,5, which SQL would read as two values. The trailing select
                ' SCOPE_IDENTITY() makes the single ExecuteScalar below return the new ID.
                cmdText = String.Format("Insert into RCheque(SanadID,PID,PName,SerialNo,Amount,RDate,BName,AccountNo,AccountOwner,State,Description,BID,OriginalChequeID) values({0},{1},@PName,@SerialNo,{2},@RDate,@BName,@AccountNo,@AccountOwner,{3},@Description,{4},{5}); select SCOPE_IDENTITY()", SanadID, PID, Amount.ToString(System.Globalization.CultureInfo.InvariantCulture), State, BID, OriginalChequeID)
                prms.Add(New SqlParameter("@PName", PName.Trim))
                prms.Add(New SqlParameter("@SerialNo", SerialNo.Trim))
                prms.Add(New SqlParameter("@RDate", RDate.Trim))
                prms.Add(New SqlParameter("@BName", BName.Trim))
                prms.Add(New SqlParameter("@AccountNo", AccountNo.Trim))
                prms.Add(New SqlParameter("@AccountOwner", AccountOwner.Trim))
                prms.Add(New SqlParameter("@Description", Description.Trim))

            ElseIf Action = Enums.TriAction.Update Then
                ' A change of amount is checked against vewRCCheck. If that view has a row for
                ' this cheque and its Amount differs from the new one, the call shows a message
                ' naming the row's OSanadID and returns 0. A matching amount, or no row, lets the
                ' update go on.
                If Amount > 0 Then
                    Dim rd As SqlDataReader
                    Using cmdV As New SqlCommand
                        cmdV.CommandText = "select Amount,OSanadID,DID from vewRCCheck where ID=" & ID.ToString
                        cmdV.Connection = cnnAccounting
                        rd = cmdV.ExecuteReader
                    End Using
                    With rd
                        Try
                            ' With no rows the GoTo jumps past the block, and leaving the Try this
                            ' way still runs Finally, so the reader is closed.
                            If .HasRows = False Then GoTo a0
                            If .Read Then
                                If .Item("Amount") <> Amount Then
                                    ' DID decides which of two messages is shown, and both
                                    ' branches return 0 without touching RCheque.
                                    If .Item("DID") = -9 Then
                                        MsgBox("امکان تغییر مبلغ چك وجود ندارد" & vbNewLine & "اين چک توسط سند " & .Item("OSanadID") & " پاس شده است" & vbNewLine & "جهت اصلاح این چک ابتدا باید چک پاس شده را به دریافت شده تبدیل کنید", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                                        Return 0
                                    Else
                                        MsgBox("امکان تغییر مبلغ چك وجود ندارد" & vbNewLine & "اين چک توسط سند " & .Item("OSanadID") & " خرج شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                                        Return 0
                                    End If
                                End If
                            End If
                        Finally
                            .Close()
                        End Try
a0:
                    End With
                End If
                ' Each clause ends with a comma that is trimmed below. Example: Amount:=500,
                ' Description:="x", ID:=7 with the rest defaulted gives Update RCheque set
                ' Amount=500,Description=@Description where ID=7 with one parameter. If no column
                ' is passed, nothing follows set, so the server rejects the statement and the
                ' SqlException handler returns 0.
                cmdText = "Update RCheque set "
                If SanadID > 0 Then cmdText &= "SanadID=" & SanadID.ToString & ","
                If PID > -1 Then cmdText &= "PID=" & PID.ToString & ","
                If PName <> " " Then cmdText &= "PName=@PName," : prms.Add(New SqlParameter("@PName", PName.Trim))
                If SerialNo <> " " Then cmdText &= "SerialNo=@SerialNo," : prms.Add(New SqlParameter("@SerialNo", SerialNo.Trim))
                If Amount > 0 Then cmdText &= "Amount=" & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If RDate <> " " Then cmdText &= "RDate=@RDate," : prms.Add(New SqlParameter("@RDate", RDate.Trim))
                If BName <> " " Then cmdText &= "BName=@BName," : prms.Add(New SqlParameter("@BName", BName.Trim))
                If AccountNo <> " " Then cmdText &= "AccountNo=@AccountNo," : prms.Add(New SqlParameter("@AccountNo", AccountNo.Trim))
                If AccountOwner <> " " Then cmdText &= "AccountOwner=@AccountOwner," : prms.Add(New SqlParameter("@AccountOwner", AccountOwner.Trim))
                If State > -1 Then cmdText &= "State=" & State.ToString & ","
                If Description <> " " Then cmdText &= "Description=@Description," : prms.Add(New SqlParameter("@Description", Description.Trim))
                If BID > -1 Then cmdText &= "BID=" & BID.ToString & ","
                ' OriginalChequeID is the last clause and adds no comma, so the trim below only
                ' acts when this clause was skipped.
                If OriginalChequeID > -1 Then cmdText &= "OriginalChequeID=" & OriginalChequeID.ToString

                ' Removes the comma left by the last clause that was added, so the where clause
                ' follows a complete set list.
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString

            ElseIf Action = Enums.TriAction.Delete Then
                ' Delete is refused whenever vewRCCheck returns any row for this ID, whatever its
                ' values. Only a cheque with no row there reaches the delete statement.
                Dim rd As SqlDataReader
                Using cmdV As New SqlCommand
                    cmdV.CommandText = "select OSanadID,DID from vewRCCheck where ID=" & ID.ToString
                    cmdV.Connection = cnnAccounting
                    rd = cmdV.ExecuteReader
                End Using
                With rd
                    Try
                        If .Read Then 'چك خرج شده است
                            If .Item("DID") = -9 Then
                                MsgBox("امکان حذف چك وجود ندارد" & vbNewLine & "اين چک توسط سند " & .Item("OSanadID") & " پاس شده است" & vbNewLine & "جهت حذف این چک ابتدا باید چک پاس شده را به دریافت شده تبدیل کنید", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                                Return 0
                            Else
                                MsgBox("امکان حذف چك وجود ندارد" & vbNewLine & "اين چک توسط سند " & .Item("OSanadID") & " خرج شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                                Return 0
                            End If
                        End If
                    Finally
                        .Close()
                    End Try
                End With
                ' This statement is built only after the reader is closed and no row was found.
                cmdText = "delete from RCheque where ID=" & ID.ToString
            End If

            ' The confirmation comes after the guards, so the user is asked only when the delete
            ' can go ahead. DefaultButton2 makes No the default answer, and DELmsg set to False
            ' skips the question.
            If Action = Enums.TriAction.Delete Then
                If DELmsg AndAlso MsgBox("آیا مطمئن به حذف چك انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If

            Dim newID As Object
            ' One ExecuteScalar serves all three actions. For insert it yields the SCOPE_IDENTITY
            ' value; for update and delete its result is not used.
            Using cmdE As New SqlCommand
                cmdE.CommandText = cmdText
                ' The same parameter list built above is bound here. It is empty for delete and
                ' may be empty for an update that changes only numeric columns.
                cmdE.Parameters.AddRange(prms.ToArray)
                cmdE.Connection = cnnAccounting
                newID = cmdE.ExecuteScalar()
            End Using
            ' The new ID is returned by the insert statement itself.
            If Action = Enums.TriAction.Insert Then
                ' SCOPE_IDENTITY comes back as a numeric object, and Val of its text turns it into
                ' the Long ID returned to the caller.
                Return Val(newID.ToString)
            End If
            ' Update and delete report success by returning the ID they were given, which keeps 0
            ' free to mean failure.
            Return ID

        Catch ex As SqlException
            ' Only SqlException is caught here; other exceptions leave the function. The server's
            ' error number becomes the message box title, and 0 tells the caller the write did not
            ' happen.
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "امکان حذف چك وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number) Else MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "امکان ثبت/اصلاح چك وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Follows the same flow as stpRCheque for ORCheque rows, without any vewRCCheck guard. On
    ''' update, SanadID and RCID change only when above 0, PID only when above -1, and strings only
    ''' when they are not a single space.
    ''' </summary>
    Friend Function stpORCheque(ByVal Action As Enums.TriAction, Optional ByVal SanadID As Long = 0, Optional ByVal PID As Long = -1, Optional ByVal PName As String = " ", Optional ByVal Amount As Double = 0, Optional ByVal Description As String = " ", Optional ByVal RCID As Long = 0, Optional ByVal ID As Long = 0, Optional DELmsg As Boolean = True) As Long
        If CYear = False And Action = Enums.TriAction.Insert Then Return 1
        If CYear = False And Action <> Enums.TriAction.Delete Then Return ID


        If Action = Enums.TriAction.Update Then
            Using cmdV As New SqlCommand
                cmdV.CommandText = "select count(ID) from ORCheque where ID=" & ID.ToString
                cmdV.Connection = cnnAccounting
                ' Same existence check as for RCheque: a row removed since it was loaded stops the
                ' update with 0.
                If Val(cmdV.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbNewLine & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Try
            Dim prms As New List(Of SqlParameter)
            If Action = Enums.TriAction.Insert Then
                ' RCID is written as a plain number and Amount in the invariant culture. Only
                ' PName and Description are bound as parameters.
                cmdText = "Insert into ORCheque(SanadID,PID,PName,Amount,Description,RCID) values(" & SanadID.ToString & "," & _
                    PID.ToString & ",@PName," & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",@Description," & RCID.ToString & "); select SCOPE_IDENTITY()"
                prms.Add(New SqlParameter("@PName", PName.Trim))
                prms.Add(New SqlParameter("@Description", Description.Trim))

            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update ORCheque set "
                If SanadID > 0 Then cmdText &= "SanadID=" & SanadID.ToString & ","
                If PID > -1 Then cmdText &= "PID=" & PID.ToString & ","
                If PName <> " " Then cmdText &= "PName=@PName," : prms.Add(New SqlParameter("@PName", PName.Trim))
                ' Unlike RCheque, any nonzero Amount is written here, so a negative amount reaches
                ' the update, while 0 leaves the column as it is.
                If Amount <> 0 Then cmdText &= "Amount=" & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If Description <> " " Then cmdText &= "Description=@Description," : prms.Add(New SqlParameter("@Description", Description.Trim))
                ' RCID is the last clause and adds no comma. When it is 0, the comma left by the
                ' previous clause is removed below.
                If RCID > 0 Then cmdText &= "RCID=" & RCID.ToString

                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString

            ElseIf Action = Enums.TriAction.Delete Then
                ' No usage check comes before this delete; the only stop is the confirmation
                ' below.
                cmdText = "delete from ORCheque where ID=" & ID.ToString
            End If

            If Action = Enums.TriAction.Delete Then
                If DELmsg AndAlso MsgBox("آیا مطمئن به حذف چك انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If

            Dim newID As Object
            Using cmdE As New SqlCommand
                cmdE.CommandText = cmdText
                cmdE.Parameters.AddRange(prms.ToArray)
                cmdE.Connection = cnnAccounting
                newID = cmdE.ExecuteScalar()
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(newID.ToString)
            End If
            Return ID

        Catch ex As SqlException
            ' Both messages carry the server message text and number, and either way the caller
            ' gets 0.
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "امکان حذف چك وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number) Else MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "امکان ثبت/اصلاح چك وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes one Discount row. Besides the shared sentinels, an Amount or DPercent of 0 and a PtID
    ''' of 0 are left out of an update.
    ''' </summary>
    Friend Function stpDiscount(ByVal Action As Enums.TriAction, Optional ByVal SanadID As Long = 0, Optional ByVal PID As Long = -1, Optional ByVal PName As String = " ", Optional ByVal Amount As Double = 0, Optional ByVal DPercent As Double = 0, Optional ByVal Description As String = " ", Optional ByVal PtID As Long = 0, Optional ByVal ID As Long = 0, Optional DELmsg As Boolean = True) As Long
        If CYear = False And Action = Enums.TriAction.Insert Then Return 1
        If CYear = False And Action <> Enums.TriAction.Delete Then Return ID

        ' For insert and update, strV is padded with 0 characters to 20, and its fourth character
        ' is compared with 1. Unless it equals 1, PtID must equal the smallest ID in Part.
        ' Example: a strV of "1" becomes "10000000000000000000", its fourth character is 0, so the
        ' check runs, and a PtID of 5 against a smallest Part ID of 4 returns 0.
        If Action <> Enums.TriAction.Delete _
            AndAlso Not strV.PadRight(20, "0").Substring(3, 1) = 1 Then
            Using cmdV As New SqlCommand
                cmdV.CommandText = "select min(ID) from Part"
                cmdV.Connection = cnnAccounting
                ' An empty Part table gives DBNull, whose text is empty, and Val of that is 0, so
                ' only a PtID of 0 passes in that case.
                If Not Val(cmdV.ExecuteScalar.ToString) = PtID Then
                    MsgBox("امكان وارد نمودن اطلاعات در اين بخش وجود ندارد", MsgBoxStyle.Critical, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        If Action = Enums.TriAction.Update Then
            Using cmdV As New SqlCommand
                cmdV.CommandText = "select count(ID) from Discount where ID=" & ID.ToString
                cmdV.Connection = cnnAccounting
                If Val(cmdV.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbNewLine & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Try
            Dim prms As New List(Of SqlParameter)
            If Action = Enums.TriAction.Insert Then
                ' DPercent is formatted with up to four decimals in the invariant culture, so
                ' 12.345678 is written as 12.3457 and 0.5 as 0.5.
                cmdText = "Insert into Discount(SanadID,PID,PName,Amount,DPercent,Description,PtID) values(" & SanadID.ToString & "," & _
                    PID.ToString & ",@PName," & _
                    Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & DPercent.ToString("###,0.####", System.Globalization.CultureInfo.InvariantCulture) & ",@Description," & _
                    PtID.ToString & "); select SCOPE_IDENTITY()"
                prms.Add(New SqlParameter("@PName", PName.Trim))
                prms.Add(New SqlParameter("@Description", Description.Trim))

            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update Discount set "
                If SanadID > 0 Then cmdText &= "SanadID=" & SanadID.ToString & ","
                If PID > -1 Then cmdText &= "PID=" & PID.ToString & ","
                If PName <> " " Then cmdText &= "PName=@PName," : prms.Add(New SqlParameter("@PName", PName.Trim))
                If Amount <> 0 Then cmdText &= "Amount=" & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If DPercent <> 0 Then cmdText &= "DPercent=" & DPercent.ToString("###,0.####", System.Globalization.CultureInfo.InvariantCulture) & ","
                If Description <> " " Then cmdText &= "Description=@Description," : prms.Add(New SqlParameter("@Description", Description.Trim))
                ' PtID is the last clause without a comma, and the trim below covers the case
                ' where it is skipped.
                If PtID > 0 Then cmdText &= "PtID=" & PtID.ToString

                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString

            ElseIf Action = Enums.TriAction.Delete Then
                ' Discount deletes have no guard beyond the confirmation prompt.
                cmdText = "delete from Discount where ID=" & ID.ToString
            End If

            If Action = Enums.TriAction.Delete Then
                If DELmsg AndAlso MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If

            Dim newID As Object
            Using cmdE As New SqlCommand
                cmdE.CommandText = cmdText
                cmdE.Parameters.AddRange(prms.ToArray)
                cmdE.Connection = cnnAccounting
                newID = cmdE.ExecuteScalar()
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(newID.ToString)
            End If
            Return ID

        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "امکان حذف وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number) Else MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "امکان ثبت/اصلاح وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes one Bank row. PosIP uses Nothing rather than a single space as its unchanged marker,
    ''' and PosPort uses 0.
    ''' </summary>
    Friend Function stpBank(ByVal Action As Enums.TriAction, Optional ByVal Code As Long = 0, Optional ByVal BName As String = " ", Optional ByVal AccountNo As String = " ", Optional ByVal AccountType As String = " ", Optional ByVal Description As String = " ", Optional ByVal PosIP As String = Nothing, Optional ByVal PosPort As Integer = 0, Optional ByVal PosType As Integer = 0, Optional ByVal ID As Long = 0, Optional DELmsg As Boolean = True) As Long
        If CYear = False And Action = Enums.TriAction.Insert Then Return 1
        If CYear = False And Action <> Enums.TriAction.Delete Then Return ID

        ' Insert and delete both pass through this test, so a delete is also refused while Bank
        ' has any row, unless the override holds. The override needs frmStart.B(False) to be True
        ' and the first character of strV, padded with 0 to 20 characters, to equal 1. Otherwise
        ' only an empty Bank table lets the call continue.
        If Action <> Enums.TriAction.Update Then
            If Not (frmStart.B(False) AndAlso strV.PadRight(20, "0").Substring(0, 1) = 1) Then
                Using cmdV As New SqlCommand
                    cmdV.CommandText = "select count(ID) from Bank"
                    cmdV.Connection = cnnAccounting
                    If Val(cmdV.ExecuteScalar.ToString) > 0 Then
                        MsgBox("امكان تعریف بیش از یک بانک در اين ويرايش وجود ندارد", MsgBoxStyle.Critical, "حسابداری فارس")
                        Return 0
                    End If
                End Using
            End If
        End If
        If Action = Enums.TriAction.Update Then
            Using cmdV As New SqlCommand
                cmdV.CommandText = "select count(ID) from Bank where ID=" & ID.ToString
                cmdV.Connection = cnnAccounting
                If Val(cmdV.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbNewLine & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Try
            Dim prms As New List(Of SqlParameter)
            If Action = Enums.TriAction.Insert Then
                ' Code, PosPort and PosType are placed into the text by String.Format, while the
                ' four text columns and PosIP are bound as parameters.
                cmdText = String.Format("Insert into Bank(Code,BName,AccountNo,AccountType,Description,PosIP,PosPort,PosType) values({0},@BName,@AccountNo,@AccountType,@Description,@PosIP,{1},{2}); select SCOPE_IDENTITY()", Code, PosPort, PosType)
                prms.Add(New SqlParameter("@BName", BName.Trim))
                prms.Add(New SqlParameter("@AccountNo", AccountNo.Trim))
                prms.Add(New SqlParameter("@AccountType", AccountType.Trim))
                prms.Add(New SqlParameter("@Description", Description.Trim))
                ' If turns a Nothing PosIP into an empty string before it is bound.
                prms.Add(New SqlParameter("@PosIP", If(PosIP, "")))

            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update Bank set "
                If Code > 0 Then cmdText &= "Code=" & Code.ToString & ","
                If BName <> " " Then cmdText &= "BName=@BName," : prms.Add(New SqlParameter("@BName", BName.Trim))
                If AccountNo <> " " Then cmdText &= "AccountNo=@AccountNo," : prms.Add(New SqlParameter("@AccountNo", AccountNo.Trim))
                If AccountType <> " " Then cmdText &= "AccountType=@AccountType," : prms.Add(New SqlParameter("@AccountType", AccountType.Trim))
                If Description <> " " Then cmdText &= "Description=@Description," : prms.Add(New SqlParameter("@Description", Description.Trim))
                ' An empty string is not Nothing, so passing "" clears PosIP, while the default
                ' Nothing leaves it unchanged.
                If PosIP IsNot Nothing Then cmdText &= "PosIP=@PosIP," : prms.Add(New SqlParameter("@PosIP", PosIP.Trim))
                ' For an Integer, Nothing is 0, so this writes PosPort only when it is nonzero.
                If PosPort <> Nothing Then cmdText &= "PosPort=" & PosPort.ToString & ","
                ' PosType is added on every update with no sentinel, so a call that omits it sets
                ' the column to 0. Because it is always added, the set list is never empty.
                cmdText &= "PosType=" & PosType.ToString

                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString

            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from Bank where ID=" & ID.ToString

            End If

            If Action = Enums.TriAction.Delete Then
                ' The prompt runs only for delete and after the row-count test, and answering No
                ' returns 0 without executing.
                If DELmsg AndAlso MsgBox("آیا مطمئن به حذف بانک انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If

            Dim newID As Object
            Using cmdE As New SqlCommand
                cmdE.CommandText = cmdText
                cmdE.Parameters.AddRange(prms.ToArray)
                cmdE.Connection = cnnAccounting
                newID = cmdE.ExecuteScalar()
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(newID.ToString)
            End If
            ' Update and delete return the ID they were given; 0 is reserved for refusal or
            ' failure.
            Return ID

        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "امکان حذف وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number) Else MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbNewLine & "امکان ثبت/اصلاح وجود ندارد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return 0
        End Try
    End Function
End Module
