Option Compare Text

Imports System.Data.SqlClient
Imports ZalleNix.Utility.Utility
Imports PersianDate.Standard

Friend Module modTables
    Dim cmdText As String

#Region "stpBarCode"
    Friend Function stpBarCode(Action As Enums.TriAction, Optional BarCode As String = " ", Optional GID As Long = 0, Optional ID As Long = 0, Optional DELmsg As Boolean = True) As Long
        If (CYear = False) AndAlso (Action = Enums.TriAction.Insert) Then Return 1
        If (CYear = False) AndAlso (Action <> Enums.TriAction.Delete) Then Return ID
        If Action = Enums.TriAction.Insert Then
            cmdText = "select GID from BarCode where BarCode=@BarCode"
            Dim myRes As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                cmd.Parameters.AddWithValue("@BarCode", BarCode.Trim)
                myRes = cmd.ExecuteScalar
                If IsNothing(myRes) OrElse IsDBNull(myRes) Then myRes = 0
            End Using
            If myRes > 0 Then
                Dim GName As Object = Nothing
                Using cmd As New SqlCommand
                    cmd.CommandText = String.Format("select GName from Good where ID={0}", myRes)
                    cmd.Connection = cnnAccounting
                    GName = cmd.ExecuteScalar
                    If IsNothing(GName) OrElse IsDBNull(GName) Then GName = String.Empty
                End Using
                If String.IsNullOrWhiteSpace(GName) Then
                    MsgBox("کد ' وارد شده تکراری است '", vbCritical, "حسابداری فارس")
                Else
                    MsgBox("این کد قبلا برای کالای زیر تعریف شده است" & vbCrLf & vbCrLf & GName, vbCritical, "حسابداری فارس")
                End If
                Return 0
            End If
        ElseIf Action = Enums.TriAction.Update Then
            cmdText = String.Format("select count(*) from BarCode where ID={0}", ID)
            Dim myRes As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                myRes = cmd.ExecuteScalar
                If IsNothing(myRes) OrElse IsDBNull(myRes) Then myRes = 0
            End Using
            If myRes < 1 Then
                MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf _
                        & "این رکورد توسط کاربر دیگری حذف شده است", vbCritical + vbMsgBoxRight, "حسابداری فارس")
                Return 0
            End If
        End If
        Try
            Dim newID As Object = Nothing
            If Action = Enums.TriAction.Insert Then
                cmdText = String.Format("insert into BarCode(BarCode,GID) values(@BarCode,{0}); select SCOPE_IDENTITY()", GID)
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update BarCode set "
                If BarCode <> " " Then cmdText &= "BarCode=@BarCode,"
                If GID > 0 Then cmdText &= "GID=" & GID.ToString
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = String.Format("delete from BarCode where ID={0}", ID)
            End If
            If Action = Enums.TriAction.Delete Then
                If DELmsg = True Then
                    If MsgBox("آیا مطمئن به حذف ردیف انتخاب شده هستید؟", vbQuestion + vbYesNo + vbDefaultButton2, "حسابداری فارس") = vbNo Then
                        Return 0
                    End If
                End If
            End If
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                cmd.Parameters.AddWithValue("@BarCode", If(BarCode, String.Empty).Trim)
                newID = cmd.ExecuteScalar
            End Using
            If Action = Enums.TriAction.Insert Then
                Dim myRes As Object = newID
                If IsNothing(myRes) OrElse IsDBNull(myRes) Then myRes = 0
                Return myRes
            Else
                Return ID
            End If
        Catch er As SqlException
            MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf _
                    & "اطلاعات ثبت نشد" & vbCrLf & er.Message, vbCritical, er.Number)
            Return 0
        End Try
    End Function
#End Region
#Region "stpStorage"
    Friend Function stpStorage(Action As Enums.TriAction,
                               Optional Code As Long = 0,
                               Optional SName As String = " ",
                               Optional Description As String = " ",
                               Optional InvCodeFrom As Long = -1,
                               Optional InvCodeTo As Long = -1,
                               Optional ID As Long = 0,
                               Optional DELmsg As Boolean = True) As Long
        If (CYear = False) AndAlso (Action = Enums.TriAction.Insert) Then Return 1
        If (CYear = False) AndAlso (Action <> Enums.TriAction.Delete) Then Return ID
        If Action <> Enums.TriAction.Update Then
            If Not (frmStart.B(False) AndAlso strV.PadRight(20, "0").Substring(2, 1)) Then
                Dim myRes As Object = Nothing
                Using cmd As New SqlCommand
                    cmd.CommandText = "select count(ID) from Storage"
                    cmd.Connection = cnnAccounting
                    myRes = cmd.ExecuteScalar
                End Using
                If IsNothing(myRes) OrElse IsDBNull(myRes) Then myRes = 0
                If myRes > 0 Then
                    MsgBox("امكان تعریف بیش از یک انبار در اين ويرايش وجود ندارد", vbCritical, "حسابداری فارس")
                    Return 0
                End If
            End If
        End If
        If Action = Enums.TriAction.Update Then
            Dim myRes As Object = Nothing
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Storage where ID=" & ID
                cmd.Connection = cnnAccounting
                myRes = cmd.ExecuteScalar
            End Using
            If IsNothing(myRes) OrElse IsDBNull(myRes) Then myRes = 0
            If myRes < 1 Then
                MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf _
                        & "این رکورد توسط کاربر دیگری حذف شده است", vbMsgBoxRight, "حسابداری فارس")
                Return 0
            End If
        End If
        Try
            Dim newID As Object = Nothing
            If Action = Enums.TriAction.Insert Then
                cmdText = String.Format("Insert into Storage(Code,SName,Description,InvCodeFrom,InvCodeTo)" & _
                                        " values({0},@SName,@Description,{1},{2}); select SCOPE_IDENTITY()", Code, InvCodeFrom, InvCodeTo)
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update Storage set "
                If Code > 0 Then cmdText &= "Code=" & Code.ToString & ","
                If SName <> " " Then cmdText &= "SName=@SName,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                If InvCodeFrom > -1 Then cmdText &= "InvCodeFrom=" & InvCodeFrom & ","
                If InvCodeTo > -1 Then cmdText &= "InvCodeTo=" & InvCodeTo
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from Storage where ID=" & ID
            End If
            If Action = Enums.TriAction.Delete Then
                If DELmsg = True Then
                    If MsgBox("آیا مطمئن به حذف انبار انتخاب شده هستید؟", vbQuestion + vbYesNo + vbDefaultButton2, "حسابداری فارس") = vbNo Then
                        Return 0
                    End If
                End If
            End If
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                cmd.Parameters.AddWithValue("@SName", If(SName, String.Empty).Trim)
                cmd.Parameters.AddWithValue("@Description", If(Description, String.Empty).Trim)
                newID = cmd.ExecuteScalar
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(Convert.ToString(newID))
            Else
                Return ID
            End If
        Catch er As SqlException
            If Action = Enums.TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & er.Message, vbCritical, er.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & er.Message, vbCritical, er.Number)
            End If
            Return 0
        End Try
    End Function
#End Region
#Region "stpPart"
    Friend Function stpPart(Action As Enums.TriAction,
                            Optional Code As Long = 0,
                            Optional PtName As String = " ",
                            Optional Description As String = " ",
                            Optional ID As Long = 0,
                            Optional DELmsg As Boolean = True) As Long
        If (CYear = False) AndAlso (Action = Enums.TriAction.Insert) Then Return 1
        If (CYear = False) AndAlso (Action <> Enums.TriAction.Delete) Then Return ID
        If Action <> Enums.TriAction.Update Then
            If Not (frmStart.B(False) AndAlso strV.PadRight(20, "0").Substring(3, 1) = 1) Then
                Using cmd As New SqlCommand
                    cmd.CommandText = "select count(ID) from Part"
                    cmd.Connection = cnnAccounting
                    If Val(cmd.ExecuteScalar.ToString) > 0 Then
                        MsgBox("امكان تعریف بیش از یک بخش در اين ويرايش وجود ندارد", vbCritical, "حسابداری فارس")
                        Return 0
                    End If
                End Using
            End If
        End If
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Part where ID=" & ID.ToString
                cmd.Connection = cnnAccounting
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf _
                            & "این رکورد توسط کاربر دیگری حذف شده است", vbCritical + vbMsgBoxRight, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Try
            Dim newID As Object = Nothing
            If Action = Enums.TriAction.Insert Then
                cmdText = "Insert into Part(Code,PtName,Description)" & _
                          " values(" & Code.ToString & ",@PtName,@Description); select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update Part set "
                If Code > 0 Then cmdText &= "Code=" & Code.ToString & ","
                If PtName <> " " Then cmdText &= "PtName=@PtName,"
                If Description <> " " Then cmdText &= "Description=@Description,"
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from Part where ID=" & ID.ToString
            End If
            If Action = Enums.TriAction.Delete Then
                If DELmsg = True Then
                    If MsgBox("آیا مطمئن به حذف بخش انتخاب شده هستید؟", vbQuestion + vbYesNo + vbDefaultButton2, "حسابداری فارس") = vbNo Then
                        Return 0
                    End If
                End If
            End If
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                cmd.Parameters.AddWithValue("@PtName", If(PtName, String.Empty).Trim)
                cmd.Parameters.AddWithValue("@Description", If(Description, String.Empty).Trim)
                newID = cmd.ExecuteScalar
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(Convert.ToString(newID))
            Else
                Return ID
            End If
        Catch er As SqlException
            If Action = Enums.TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & er.Message, vbCritical, er.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & er.Message, vbCritical, er.Number)
            End If
            Return 0
        End Try
    End Function
#End Region
#Region "stpHazineh"
    Friend Function stpHazineh(Action As Enums.TriAction,
                               Optional SanadID As Long = 0,
                               Optional PID As Long = -1,
                               Optional PName As String = " ",
                               Optional Amount As Double = 0,
                               Optional PtID As Long = 0,
                               Optional Description As String = " ",
                               Optional HTID As Long = 0,
                               Optional ID As Long = 0,
                               Optional DELmsg As Boolean = True) As Long
        If (CYear = False) AndAlso (Action = Enums.TriAction.Insert) Then Return 1
        If (CYear = False) AndAlso (Action <> Enums.TriAction.Delete) Then Return ID
        If Action <> Enums.TriAction.Delete Then
            If strV.PadRight(20, "0").Substring(3, 1) <> 1 Then
                Using cmd As New SqlCommand
                    cmd.CommandText = "select min(ID) from Part"
                    cmd.Connection = cnnAccounting
                    If Val(cmd.ExecuteScalar.ToString) <> PtID Then
                        MsgBox("امكان وارد نمودن اطلاعات در اين بخش وجود ندارد", vbCritical, "حسابداری فارس")
                        Return 0
                    End If
                End Using
            End If
        End If
        If Action = Enums.TriAction.Update Then
            Using cmd As New SqlCommand
                cmd.CommandText = "select count(ID) from Hazineh where ID=" & ID.ToString
                cmd.Connection = cnnAccounting
                If Val(cmd.ExecuteScalar.ToString) < 1 Then
                    MsgBox("امکان اصلاح این رکورد وجود ندارد" & vbCrLf _
                            & "این رکورد توسط کاربر دیگری حذف شده است", vbCritical + vbMsgBoxRight, "حسابداری فارس")
                    Return 0
                End If
            End Using
        End If
        Try
            Dim newID As Object = Nothing
            If Action = Enums.TriAction.Insert Then
                cmdText = "Insert into Hazineh(SanadID,PID,PName,Amount,PtID,Description,HTID)" & _
                          " values(" & SanadID.ToString & "," & PID.ToString & ",@PName," & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                          PtID.ToString & ",@Description," & HTID.ToString & "); select SCOPE_IDENTITY()"
            ElseIf Action = Enums.TriAction.Update Then
                cmdText = "Update Hazineh set "
                If SanadID > 0 Then cmdText &= "SanadID=" & SanadID.ToString & ","
                If PID > -1 Then cmdText &= "PID=" & PID.ToString & ","
                If PName <> " " Then cmdText &= "PName=@PName,"
                If Amount <> 0 Then cmdText &= "Amount=" & Amount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                If PtID <> 0 Then cmdText &= "PtID=" & PtID.ToString & ","
                If Description <> " " Then cmdText &= "Description=@Description,"
                If HTID <> 0 Then cmdText &= "HTID=" & HTID.ToString & ","
                If cmdText.EndsWith(",") Then cmdText = cmdText.Remove(cmdText.Length - 1)
                cmdText &= " where ID=" & ID.ToString
            ElseIf Action = Enums.TriAction.Delete Then
                cmdText = "delete from Hazineh where ID=" & ID.ToString
            End If
            If Action = Enums.TriAction.Delete Then
                If DELmsg = True Then
                    If MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", vbQuestion + vbYesNo + vbDefaultButton2, "حسابداری فارس") = vbNo Then
                        Return 0
                    End If
                End If
            End If
            Using cmd As New SqlCommand
                cmd.CommandText = cmdText
                cmd.Connection = cnnAccounting
                cmd.Parameters.AddWithValue("@PName", If(PName, String.Empty).Trim)
                cmd.Parameters.AddWithValue("@Description", If(Description, String.Empty).Trim)
                newID = cmd.ExecuteScalar
            End Using
            If Action = Enums.TriAction.Insert Then
                Return Val(Convert.ToString(newID))
            Else
                Return ID
            End If
        Catch er As SqlException
            If Action = Enums.TriAction.Delete Then
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان حذف وجود ندارد" & vbCrLf & er.Message, vbCritical, er.Number)
            Else
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & "امکان ثبت/اصلاح وجود ندارد" & vbCrLf & er.Message, vbCritical, er.Number)
            End If
            Return 0
        End Try
    End Function
#End Region

End Module
