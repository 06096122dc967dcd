Option Compare Text

Imports System.Data.SqlClient

Partial Module modTables
    ''' <summary>
    ''' The shared body of the routines below. Each field is {column, value, given}: insert writes
    ''' every field, update only the given ones, and delete removes the row by ID. A string is
    ''' trimmed and Nothing is written as NULL; a field passed as Nothing is left out altogether.
    ''' Returns the new ID on insert, ID on update or delete, and 0 when the row is missing, the
    ''' user cancels or SQL Server raises an error. With no field given, the update's set list is
    ''' empty, the server rejects it and 0 is returned.
    ''' </summary>
    Private Function stpTable(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, ByVal Table As String, ByVal ID As Long, ByVal DELmsg As Boolean, ByVal ParamArray Fields As Object()()) As Long
        If CYear = False AndAlso Action = Enums.TriAction.Insert Then Return 1
        If CYear = False AndAlso Action <> Enums.TriAction.Insert Then Return ID
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlCommand("select count(ID) from " & Table & " where ID=@ID", cnn)
                cmd.Parameters.AddWithValue("@ID", ID)
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf & "این رکورد توسط کاربر دیگری حذف شده است", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxRight, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Dim given = Fields.Where(Function(f) f IsNot Nothing AndAlso (Action = Enums.TriAction.Insert OrElse (Action = Enums.TriAction.Update AndAlso f(2)))).ToList
        Try
            If Action = Enums.TriAction.Insert Then
                cmdText = "Insert into " & Table & "(" & String.Join(",", given.Select(Function(f) f(0))) & ") values(" & String.Join(",", given.Select(Function(f) "@" & f(0))) & ");select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update " & Table & " set " & String.Join(",", given.Select(Function(f) f(0) & "=@" & f(0))) & " where ID=@ID"
            Else
                cmdText = "delete from " & Table & " where ID=@ID"
                If DELmsg AndAlso MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
            End If
            Using cmd As New SqlCommand(cmdText, cnn)
                For Each f In given
                    cmd.Parameters.AddWithValue("@" & f(0), If(If(TypeOf f(1) Is String, f(1).Trim, f(1)), DBNull.Value))
                Next
                If Action <> Enums.TriAction.Insert Then cmd.Parameters.AddWithValue("@ID", ID)
                If Action = Enums.TriAction.Insert Then ID = Val(cmd.ExecuteScalar.ToString) Else cmd.ExecuteNonQuery()
            End Using
            Return ID
        Catch ex As SqlException
            If Action = Enums.TriAction.Delete Then MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number) Else MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, ex.Number)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' A bank row (deposit, or cheque paid when Amount is below 0). For update, " ", -1 in PID and
    ''' FollowUpNo, 0 elsewhere and UseDefault in State mean "leave unchanged". State True is 1 (passed).
    ''' A FollowUpNo or OriginalChequeID of -1 is stored as NULL.
    ''' </summary>
    Friend Function stpBHistory(ByVal Action As Enums.TriAction, Optional ByVal SanadID As Long = 0, Optional ByVal PID As Long = -1, Optional ByVal PName As String = " ", Optional ByVal SerialNo As String = " ", Optional ByVal Amount As Double = 0, Optional ByVal RDate As String = " ", Optional ByVal State As TriState = TriState.UseDefault, Optional ByVal RCID As Long = 0, Optional ByVal BBID As Long = 0, Optional ByVal Comment As String = " ", Optional ByVal Description As String = " ", Optional ByVal BID As Long = 0, Optional ByVal ToCardNo As String = " ", Optional ByVal FollowUpNo As Long = -1, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True, Optional ByVal OriginalChequeID As Long = -1) As Long
        Return stpTable(cnnAccounting, Action, "BHistory", ID, DELmsg,
                        {"SanadID", SanadID, SanadID > 0}, {"PID", PID, PID > -1}, {"PName", PName, PName <> " "},
                        {"SerialNo", SerialNo, SerialNo <> " "}, {"Amount", Amount, Amount <> 0}, {"RDate", RDate, RDate <> " "},
                        {"State", If(State = TriState.True, 1, 0), State <> TriState.UseDefault}, {"RCID", RCID, RCID > 0}, {"BBID", BBID, BBID > 0},
                        {"Comment", Comment, Comment <> " "}, {"Description", Description, Description <> " "}, {"BID", BID, BID > 0},
                        {"ToCardNo", ToCardNo, ToCardNo <> " "}, {"FollowUpNo", If(FollowUpNo > -1, CObj(FollowUpNo), Nothing), FollowUpNo > -1},
                        {"OriginalChequeID", If(OriginalChequeID > -1, CObj(OriginalChequeID), Nothing), OriginalChequeID > -1})
    End Function

    ''' <summary>
    ''' A good. Every value left as Nothing is left unchanged by update and stored as NULL by
    ''' insert; a CID of 0 is left unchanged by update.
    ''' </summary>
    Friend Function stpGood(ByVal Action As Enums.TriAction,
                            Optional ByVal Code As Object = Nothing, Optional ByVal SpecialCode As Object = Nothing, Optional ByVal GName As Object = Nothing,
                            Optional ByVal GGID As Object = Nothing, Optional ByVal SID As Object = Nothing, Optional ByVal PtID As Object = Nothing,
                            Optional ByVal Fi As Object = Nothing, Optional ByVal Fi1 As Object = Nothing, Optional ByVal Fi2 As Object = Nothing,
                            Optional ByVal Fi3 As Object = Nothing, Optional ByVal Fi4 As Object = Nothing, Optional ByVal Fi5 As Object = Nothing,
                            Optional ByVal Fi11 As Object = Nothing, Optional ByVal Fi21 As Object = Nothing, Optional ByVal Fi31 As Object = Nothing,
                            Optional ByVal Fi41 As Object = Nothing, Optional ByVal Fi51 As Object = Nothing, Optional ByVal PFi1 As Object = Nothing,
                            Optional ByVal PFi2 As Object = Nothing, Optional ByVal PFi3 As Object = Nothing, Optional ByVal PFi4 As Object = Nothing,
                            Optional ByVal PFi5 As Object = Nothing, Optional ByVal Ratio As Object = Nothing, Optional ByVal RUnit As Object = Nothing,
                            Optional ByVal WUnit As Object = Nothing, Optional ByVal ExpireWarn As Object = Nothing, Optional ByVal MinFee As Object = Nothing,
                            Optional ByVal MaxFee As Object = Nothing, Optional ByVal OrderPoint As Object = Nothing, Optional ByVal Tax As Object = Nothing,
                            Optional ByVal DiscountAmount As Object = Nothing, Optional ByVal Rial As Object = Nothing, Optional ByVal MtPercent As Object = Nothing,
                            Optional ByVal Active As Object = Nothing, Optional ByVal Description As Object = Nothing, Optional ByVal CID As Long = 0,
                            Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        Dim Names = "Code,SpecialCode,GName,GGID,SID,PtID,Fi,Fi1,Fi2,Fi3,Fi4,Fi5,Fi11,Fi21,Fi31,Fi41,Fi51,PFi1,PFi2,PFi3,PFi4,PFi5,Ratio,RUnit,WUnit,ExpireWarn,MinFee,MaxFee,OrderPoint,Tax,DiscountAmount,Rial,MtPercent,Active,Description".Split(","c)
        Dim Values = {Code, SpecialCode, GName, GGID, SID, PtID, Fi, Fi1, Fi2, Fi3, Fi4, Fi5, Fi11, Fi21, Fi31, Fi41, Fi51, PFi1, PFi2, PFi3, PFi4, PFi5, Ratio, RUnit, WUnit, ExpireWarn, MinFee, MaxFee, OrderPoint, Tax, DiscountAmount, Rial, MtPercent, Active, Description}
        Return stpTable(cnnAccounting, Action, "Good", ID, DELmsg, Names.Select(Function(n, i) New Object() {n, Values(i), Values(i) IsNot Nothing}).Concat({If(CID > 0, New Object() {"CID", CID, True}, Nothing)}).ToArray)
    End Function

    ''' <summary>
    ''' A repair receipt. For update, " ", 0 in Code and GID and -1 in PID mean "leave unchanged".
    ''' State is written only when it is not UseDefault.
    ''' </summary>
    Friend Function stpReceipt(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal Code As Long = 0, Optional ByVal PID As Long = -1, Optional ByVal PName As String = " ", Optional ByVal IDate As String = " ", Optional ByVal SerialNo As String = " ", Optional ByVal Description As String = " ", Optional ByVal Comment As String = " ", Optional ByVal Password As String = " ", Optional ByVal Status As String = " ", Optional ByVal Tel As String = " ", Optional ByVal GID As Long = 0, Optional ByVal State As TriState = TriState.UseDefault, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        Return stpTable(cnn, Action, "Receipt", ID, DELmsg,
                        {"Code", Code, Code > 0}, {"PID", PID, PID > -1}, {"PName", PName, PName <> " "}, {"IDate", IDate, IDate <> " "},
                        {"SerialNo", SerialNo, SerialNo <> " "}, {"Description", Description, Description <> " "}, {"Comment", Comment, Comment <> " "},
                        {"Password", Password, Password <> " "}, {"Status", Status, Status <> " "}, {"Tel", Tel, Tel <> " "}, {"GID", GID, GID > 0},
                        If(State = TriState.UseDefault, Nothing, New Object() {"State", If(State = TriState.True, 1, 0), True}))
    End Function

    ''' <summary>
    ''' A reminder message, shown by frmMain when MDate and MTime ("HH:mm") come. Same markers as stpReceipt.
    ''' </summary>
    Friend Function stpMessages(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal MDate As String = " ", Optional ByVal MTime As String = " ", Optional ByVal Description As String = " ", Optional ByVal State As TriState = TriState.UseDefault, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        Return stpTable(cnn, Action, "Messages", ID, DELmsg,
                        {"MDate", MDate, MDate <> " "}, {"MTime", MTime, MTime <> " "}, {"Description", Description, Description <> " "},
                        If(State = TriState.UseDefault, Nothing, New Object() {"State", If(State = TriState.True, 1, 0), True}))
    End Function

    ''' <summary>
    ''' A goods category; Color is the ARGB value as text.
    ''' </summary>
    Friend Function stpGCategory(ByVal Action As Enums.TriAction, Optional ByVal CName As String = " ", Optional ByVal Color As String = " ", Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        Return stpTable(cnnAccounting, Action, "GCategory", ID, DELmsg, {"CName", CName, CName <> " "}, {"Color", Color, Color <> " "})
    End Function

    ''' <summary>
    ''' A fixed asset. Disposed is always written. For update, 0, -1 in PID and " " mean "leave
    ''' unchanged", and so does an empty Description, so an update cannot clear it.
    ''' </summary>
    Friend Function stpFurniture(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal SanadID As Long = 0, Optional ByVal PID As Long = -1, Optional ByVal PName As String = " ", Optional ByVal Amount As Double = 0, Optional ByVal Disposed As Boolean = False, Optional ByVal Description As String = " ", Optional ByVal Code As Long = 0, Optional ByVal FTID As Long = 0, Optional ByVal Quantity As Double = 0, Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        Return stpTable(cnn, Action, "Furniture", ID, DELmsg,
                        {"SanadID", SanadID, SanadID > 0}, {"PID", PID, PID > -1}, {"PName", PName, PName <> " "}, {"Amount", Amount, Amount <> 0},
                        {"Disposed", Disposed, True}, {"Description", Description, Not String.IsNullOrWhiteSpace(Description)},
                        {"Code", Code, Code > 0}, {"FTID", FTID, FTID > 0}, {"Quantity", Quantity, Quantity <> 0})
    End Function

    Friend Function stpFrType(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal FrName As String = " ", Optional ByVal Description As String = " ", Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        Return stpTable(cnn, Action, "FrType", ID, DELmsg, {"FrName", FrName, FrName <> " "}, {"Description", Description, Description <> " "})
    End Function

    Friend Function stpCash(ByVal Action As Enums.TriAction, Optional ByVal Code As Long = 0, Optional ByVal CName As String = " ", Optional ByVal Description As String = " ", Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        Return stpTable(cnnAccounting, Action, "Cash", ID, DELmsg, {"Code", Code, Code > 0}, {"CName", CName, CName <> " "}, {"Description", Description, Description <> " "})
    End Function

    ''' <summary>
    ''' A guarantee; OIDate, OPID and OPName record its return. For update, " ", 0 in Amount and -1
    ''' in PID and OPID mean "leave unchanged".
    ''' </summary>
    Friend Function stpAssurance(ByVal cnn As SqlConnection, ByVal Action As Enums.TriAction, Optional ByVal IDate As String = " ", Optional ByVal PID As Long = -1, Optional ByVal PName As String = " ", Optional ByVal AType As String = " ", Optional ByVal SerialNo As String = " ", Optional ByVal Amount As Double = 0, Optional ByVal BName As String = " ", Optional ByVal AccountNo As String = " ", Optional ByVal AccountOwner As String = " ", Optional ByVal RDate As String = " ", Optional ByVal Babat As String = " ", Optional ByVal Description As String = " ", Optional ByVal State As String = " ", Optional ByVal OIDate As String = " ", Optional ByVal OPID As Long = -1, Optional ByVal OPName As String = " ", Optional ByVal ID As Long = 0, Optional ByVal DELmsg As Boolean = True) As Long
        Return stpTable(cnn, Action, "Assurance", ID, DELmsg,
                        {"IDate", IDate, IDate <> " "}, {"PID", PID, PID > -1}, {"PName", PName, PName <> " "}, {"AType", AType, AType <> " "},
                        {"SerialNo", SerialNo, SerialNo <> " "}, {"Amount", Amount, Amount <> 0}, {"BName", BName, BName <> " "},
                        {"AccountNo", AccountNo, AccountNo <> " "}, {"AccountOwner", AccountOwner, AccountOwner <> " "}, {"RDate", RDate, RDate <> " "},
                        {"Babat", Babat, Babat <> " "}, {"Description", Description, Description <> " "}, {"State", State, State <> " "},
                        {"OIDate", OIDate, OIDate <> " "}, {"OPID", OPID, OPID > -1}, {"OPName", OPName, OPName <> " "})
    End Function

    ''' <summary>
    ''' The value of Tedad units of good GID at its latest incoming prices, as frmBSheet and
    ''' frmFormalBenefit value stock by date: rows newest first, each used up until Tedad is
    ''' covered. For example, 10 units with a newest row of 6 at 100 and an older row of 8 at 90
    ''' give 600 + 4 × 90 = 960. Only rows dated up to IDate count.
    ''' </summary>
    Friend Function SumRial(ByVal GID As Long, ByVal Tedad As Double, ByVal IDate As String) As Double
        Dim Sum As Double = 0
        Using cmd As New SqlCommand("select Tedad,Fi from vewIVHistory where Main=1 and Tedad>0 and GID=@GID and IDate<=@IDate order by IDate DESC,IVHID DESC", cnnAccounting)
            cmd.Parameters.AddWithValue("@GID", GID)
            cmd.Parameters.AddWithValue("@IDate", IDate)
            Using rd = cmd.ExecuteReader
                While Tedad > 0 AndAlso rd.Read
                    Sum += Math.Round(Math.Min(Tedad, CDbl(rd("Tedad"))) * CDbl(rd("Fi")))
                    Tedad -= CDbl(rd("Tedad"))
                End While
            End Using
        End Using
        Return Sum
    End Function
End Module
