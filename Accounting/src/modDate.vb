Option Compare Text
Imports ZalleNix.Utility.Controls
Imports ZalleNix.Utility
Module modDate
    <VBFixedString(10)> Dim d1 As String
    ''' <summary>
    ''' Shared scratch fields: MYear, MMounth and MDay each parse their own "yy/mm/dd" argument into
    ''' Y, M and D, so nothing carries over from one call to the next. HY holds only the leap check
    ''' that reads MYear's result.
    ''' </summary>
    Dim Y, M, D, HY As Integer
    ''' <summary>
    ''' Turns a Gregorian date string into "yy/mm/dd" with six 31-day months followed by 30-day
    ''' months. It counts days from 1 January, shifts that count by 287 (plus the j leap day) and
    ''' splits the result into month and day. Trace for 2024-03-21: offset 80, j=0, Days=366, which
    ''' rolls over to 1 in year 103, giving "103/01/02".
    ''' </summary>
    Friend Function ConvertYear(ByRef DS As String) As String
        Dim YY As String
        Dim ActNo, Days As Short
        Dim MM As Short
        Dim Fid As Short, j As Short
        Dim DD As Date
        Dim ProDate As Date
        Dim AD3 As Date
        Dim strDate As String
        ' Errors are suppressed, so a string that cannot be parsed still yields a result built
        ' from whatever values the variables already hold.
        On Error Resume Next
        DD = DS
        ActNo = Year(DD)
        MM = Month(DD)
        Days = DateAndTime.Day(DD)
        ' Rebuilding the date from its parts drops any time portion, so the subtraction below
        ' gives a whole-day offset.
        ProDate = Format(ActNo, "00") & "/" & Format(MM, "00") & "/" & Format(Days, "00")

        strDate = Trim(Str(ActNo) & "/" & "01" & "/" & "01")
        AD3 = strDate

        Days = ProDate.ToOADate - AD3.ToOADate

        ActNo = ActNo - 1900
        Fid = 287

        ' j is 1 when (year-1901) Mod 4 = 0, that is when the previous Gregorian year is a
        ' multiple of 4. For example, 2025 gives 124 Mod 4 = 0.
        If ((ActNo - 1) Mod 4 = 0) Then j = 1
        Days = Days + Fid + j
        ActNo = ActNo - 22
        Days = Days - 1

        ' The shifted count has passed the end of the year, so it moves into the next year and the
        ' year number goes up by one.
        If Days > 365 Then
            Days = Days - 365 - j
            ActNo = ActNo + 1
        End If

        ' Days 0 to 185 fall in the first six 31-day months. Later days are counted in 30-day
        ' months starting from month 7.
        If Days >= 186 Then
            MM = 6
            Days = Days - 186
            MM = MM + Int(Days / 30) + 1
            Days = Days Mod 30

        Else
            MM = Int(Days / 31) + 1
            Days = Days Mod 31

        End If


        Days = Days + 1
        YY = Format(ActNo, "00") & "/" & Format(MM, "00") & "/" & Format(Days, "00")
        Err.Clear()

        Return YY

    End Function


    ''' <summary>
    ''' Returns the validator's result. A False result shows no message. Only an exception from the
    ''' validator shows the message, and then the function returns the default False.
    ''' </summary>
    Friend Function ItIsDate(ByVal C As String) As Boolean
        On Error GoTo L0
        ItIsDate = PersianDate.Validate_PersianDate(C)
        Exit Function
L0:
        MsgBox("تاریخ وارد شده صحیح نیست", MsgBoxStyle.Critical, "حسابداری فارس")
        Exit Function
    End Function

    ''' <summary>
    ''' On an invalid selection the user is warned, focus goes back to the picker so the entry can
    ''' be corrected, and False is returned.
    ''' </summary>
    Friend Function CheckDate(ByVal obj As DatePicker) As Boolean

        If Not obj.IsValidSelectedDate Then
            MsgBox("تاریخ وارد شده صحیح نیست", MsgBoxStyle.Critical, "Error")
            CheckDate = False
            obj.Focus()
        Else
            CheckDate = True
        End If
    End Function
    ''' <summary>
    ''' Same contract as the DatePicker overload, but it validates the raw masked text.
    ''' </summary>
    Friend Function CheckDate(ByVal obj As MaskedTextBox) As Boolean
        If Not PersianDate.Validate_PersianDate(obj.Text) Then
            MsgBox("تاریخ وارد شده صحیح نیست", MsgBoxStyle.Critical, "Error")
            CheckDate = False
            obj.Focus()
        Else
            CheckDate = True
        End If
    End Function
    ''' <summary>
    ''' XD is not read. The result is whatever PersianDate.NowDate returns.
    ''' </summary>
    Friend Function HDate(XD As Date) As String
        Return PersianDate.NowDate
    End Function


    ''' <summary>
    ''' Expects "yy/mm/dd" in obj.Text. It rewrites the text zero-padded before validating it, so
    ''' the control changes even when the date is invalid. Empty text or an invalid date leaves the
    ''' result as Nothing.
    ''' </summary>
    Friend Function DayDate(ByRef obj As Object) As String
        Dim txt As String
        Dim Y, M, D As Short
        txt = obj.Text
        If txt = "" Then Exit Function
        Y = Val(Left(txt, 2))
        D = Val(Right(txt, 2))
        M = Val(Mid(txt, 4, 2))
        obj.Text = Format(Y, "00") & "/" & Format(M, "00") & "/" & Format(D, "00")
        If ItIsDate(obj.Text) = True Then
            txt = obj.Text
            Dim KT As Short
            ' Each earlier month adds 3 (31 Mod 7). (M > 7) is -1 when true, which takes off one
            ' for each 30-day month after month 7. Trace for 03/01/01: 3+0+0+0+1+1=5, Mod 7 gives
            ' 5, so the sixth name is chosen.
            KT = Y + Int(Y / 4) + (M - 1) * 3 + (M > 7) * (M - 7) + D + 1
            KT = KT Mod 7
            DayDate = Choose(KT + 1, "شنبه", "یکشنبه", "دوشنبه", "سه شنبه", ChrW(&H8D) & "چهارشنبه", "پنج شنبه", "جمعه")
        End If
    End Function
    ''' <summary>
    ''' Moves txt ("yy/mm/dd") by i days while the result stays inside the month. Otherwise it
    ''' returns the last day of the previous month, whatever i is. Trace: "03/05/01" gives
    ''' "03/04/31". "03/01/01" gives (2-79) Mod 4 = -1 (VB keeps the dividend's sign), so the result
    ''' is "02/12/29".
    ''' </summary>
    Private Function PDate(ByVal txt As String, Optional ByVal i As Integer = -1) As String
        If Val(txt.Substring(6, 2)) + i > 0 Then
            Return txt.Substring(0, 6) & Format(Val(txt.Substring(6, 2)) + i, "00")
        ElseIf Val(txt.Substring(3, 2)) >= 2 AndAlso Val(txt.Substring(3, 2)) <= 7 Then
            Return txt.Substring(0, 3) & Format(Val(txt.Substring(3, 2)) - 1, "00") & "/31"
        ElseIf Val(txt.Substring(3, 2)) >= 8 AndAlso Val(txt.Substring(3, 2)) <= 12 Then
            Return txt.Substring(0, 3) & Format(Val(txt.Substring(3, 2)) - 1, "00") & "/30"
        Else
            If ((Val(txt.Substring(0, 2)) - 1 - 79) Mod 4 = 0) Then
                Return Format(Val(txt.Substring(0, 2)) - 1, "00") & "/12/30"
            Else
                Return Format(Val(txt.Substring(0, 2)) - 1, "00") & "/12/29"
            End If
        End If
    End Function
    ''' <summary>
    ''' Converts a "yy/mm/dd" year to a two-digit Gregorian year. Months after 10 always add 2001.
    ''' Month 10 switches at day 12 or day 11, depending on (yy-79) Mod 4. Trace for "03/11/05":
    ''' 3-79+2001=1925, which gives "25". "03/05/01" gives 1924, which gives "24".
    ''' </summary>
    Private Function MYear(ByVal XY As String) As String
        Y = XY.Substring(0, 2)
        M = XY.Substring(3, 2)
        D = XY.Substring(6)
        Y = Y - 79
        Select Case M
            Case Is > 10
                Y = Y + 2001
            Case 10
                If Y Mod 4 = 0 Then
                    If D < 12 Then
                        Y = Y + 2000
                    Else
                        Y = Y + 2001
                    End If
                Else
                    If D < 11 Then
                        Y = Y + 2000
                    Else
                        Y = Y + 2001
                    End If
                End If
            Case Is < 10
                Y = Y + 2000
        End Select
        If Y < 10 Then
            Return "0" & Y
        ElseIf Y > 99 Then
            Return Right(Y, 2)
        Else : Return Y
        End If
    End Function
    ''' <summary>
    ''' Chooses the Gregorian month from the month number and a day threshold for that month. Which
    ''' threshold table is used depends on |yy-79| Mod 4. Trace for "03/01/01": 76 Mod 4 = 0, and
    ''' D=1 &lt; 13, so the result is "03".
    ''' </summary>
    Private Function MMounth(ByVal XM As String) As String
        Y = XM.Substring(0, 2)
        M = XM.Substring(3, 2)
        D = XM.Substring(6)
        Y = Math.Abs(Y - 79)
        If Y Mod 4 = 0 Then
            Select Case M
                Case 1
                    If D < 13 Then M = 3 Else M = 4
                Case 2
                    If D < 12 Then M = 4 Else M = 5
                Case 3
                    If D < 12 Then M = 5 Else M = 6
                Case 4
                    If D < 11 Then M = 6 Else M = 7
                Case 5
                    If D < 11 Then M = 7 Else M = 8
                Case 6
                    If D < 11 Then M = 8 Else M = 9
                Case 7
                    If D < 10 Then M = 9 Else M = 10
                Case 8
                    If D < 11 Then M = 10 Else M = 11
                Case 9
                    If D < 11 Then M = 11 Else M = 12
                Case 10
                    If D < 12 Then M = 12 Else M = 1
                Case 11
                    If D < 13 Then M = 1 Else M = 2
                Case 12
                    If D < 11 Then M = 2 Else M = 3
            End Select
        Else
            Select Case M
                Case 1
                    If D < 12 Then M = 3 Else M = 4
                Case 2
                    If D < 11 Then M = 4 Else M = 5
                Case 3
                    If D < 11 Then M = 5 Else M = 6
                Case 4
                    If D < 10 Then M = 6 Else M = 7
                Case 5
                    If D < 10 Then M = 7 Else M = 8
                Case 6
                    If D < 10 Then M = 8 Else M = 9
                Case 7
                    If D < 9 Then M = 9 Else M = 10
                Case 8
                    If D < 10 Then M = 10 Else M = 11
                Case 9
                    If D < 10 Then M = 11 Else M = 12
                Case 10
                    If D < 11 Then M = 12 Else M = 1
                Case 11
                    If D < 12 Then M = 1 Else M = 2
                Case 12
                    ' MYear overwrites the shared Y, M and D. M and D are parsed again from the
                    ' same string and Select Case has already been evaluated, so this branch is
                    ' not disturbed.
                    HY = MYear(XM)
                    ' HY becomes the absolute difference between MYear's two-digit string and
                    ' 2000. Whether that is divisible by 4 picks day threshold 11 or 10.
                    HY = Math.Abs(HY - 2000)
                    If HY Mod 4 = 0 Then
                        If D < 11 Then M = 2 Else M = 3
                    Else
                        If D < 10 Then M = 2 Else M = 3
                    End If
            End Select
        End If
        If M < 10 Then
            Return "0" & M
        Else : Return M
        End If
    End Function
    ''' <summary>
    ''' Applies the same month thresholds as MMounth. Days below a threshold get the month's offset
    ''' added, and later days get the threshold minus one taken off. Trace for "03/01/01": leap
    ''' table, case 1, 1+19=20, which gives "20".
    ''' </summary>
    Private Function MDay(ByVal XD As String) As String
        Y = XD.Substring(0, 2)
        M = XD.Substring(3, 2)
        D = XD.Substring(6)
        Y = Math.Abs(Y - 79)
        If Y Mod 4 = 0 Then
            Select Case M
                Case 1
                    If D < 13 Then D = D + 19 Else D = D - 12
                Case 2
                    If D < 12 Then D = D + 19 Else D = D - 11
                Case 3
                    If D < 12 Then D = D + 20 Else D = D - 11
                Case 4
                    If D < 11 Then D = D + 20 Else D = D - 10
                Case 5
                    If D < 11 Then D = D + 21 Else D = D - 10
                Case 6
                    If D < 11 Then D = D + 21 Else D = D - 10
                Case 7
                    If D < 10 Then D = D + 21 Else D = D - 9
                Case 8
                    If D < 11 Then D = D + 21 Else D = D - 10
                Case 9
                    If D < 11 Then D = D + 20 Else D = D - 10
                Case 10
                    If D < 12 Then D = D + 20 Else D = D - 11
                Case 11
                    If D < 13 Then D = D + 19 Else D = D - 12
                Case 12
                    If D < 11 Then D = D + 18 Else D = D - 10
            End Select
        Else
            ' HY is worked out here for every month, but only month 12 reads it.
            HY = MYear(XD)
            HY = Math.Abs(HY - 2000)
            Select Case M
                Case 1
                    If D < 12 Then D = D + 20 Else D = D - 11
                Case 2
                    If D < 11 Then D = D + 20 Else D = D - 10
                Case 3
                    If D < 11 Then D = D + 21 Else D = D - 10
                Case 4
                    If D < 10 Then D = D + 21 Else D = D - 9
                Case 5
                    If D < 10 Then D = D + 22 Else D = D - 9
                Case 6
                    If D < 10 Then D = D + 22 Else D = D - 9
                Case 7
                    If D < 9 Then D = D + 22 Else D = D - 8
                Case 8
                    If D < 10 Then D = D + 22 Else D = D - 9
                Case 9
                    If D < 10 Then D = D + 21 Else D = D - 9
                Case 10
                    If D < 11 Then D = D + 21 Else D = D - 10
                Case 11
                    If D < 12 Then D = D + 20 Else D = D - 11
                Case 12
                    If HY Mod 4 = 0 Then
                        If D < 11 Then D = D + 19 Else D = D - 10
                    Else
                        If D < 10 Then D = D + 19 Else D = D - 9
                    End If
            End Select
        End If
        If D < 10 Then
            Return "0" & D
        Else : Return D
        End If
    End Function
    ''' <summary>
    ''' Joins the three parts in year, month, day order. Each part parses XD again into the shared
    ''' fields, and the input must keep the "yy/mm/dd" layout. Trace: "03/01/01" gives "24/03/20".
    ''' </summary>
    Friend Function MDate(ByVal XD As String) As String
        Return MYear(XD) & "/" & MMounth(XD) & "/" & MDay(XD)
    End Function
End Module
