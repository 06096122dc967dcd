Imports Accounting

''' <summary>An invoice test's rows: the warehouse, a cash box, a person and two goods.</summary>
Friend Class World
    Public SID, CID, PID, PCode, G1, G1Code, G2, G2Code As Long
    Public PName, G1Name, G2Name As String

    ''' <summary>The demo keeps one warehouse, so the first one is shared.</summary>
    Public Shared Function Make(tag As String) As World
        Return Ui.Run(Function()
                          Dim w As New World
                          Dim u = tag & Guid.NewGuid.ToString("N").Substring(0, 6)
                          w.SID = CLng(Val(Scalar("select min(ID) from Storage") & ""))
                          If w.SID < 1 Then w.SID = stpStorage(Enums.TriAction.Insert, MaxCode("Storage", cnnAccounting), "انبار اصلی", "", 0, 0)
                          w.CID = stpCash(Enums.TriAction.Insert, MaxCode("Cash", cnnAccounting), "صندوق " & u, "")
                          w.PName = "شخص " & u
                          Dim p As New BOPerson With {.Code = CUInt(MaxCode("Persons", cnnAccounting)), .PName = w.PName, .Active = True}
                          w.PID = New DAPerson().Insert(p).Value
                          w.PCode = p.Code
                          w.G1Name = "کالا یک " & u
                          w.G2Name = "کالا دو " & u
                          w.G1Code = MaxCode("Good", cnnAccounting) : w.G1 = NewGood(w.G1Code, w.G1Name, 1000, 1500, w.SID)
                          w.G2Code = MaxCode("Good", cnnAccounting) : w.G2 = NewGood(w.G2Code, w.G2Name, 2000, 2500, w.SID)
                          Return w
                      End Function)
    End Function

    ''' <summary>A good with a purchase price (Fi) and a first sales price (Fi1) in the warehouse.</summary>
    Private Shared Function NewGood(code As Long, name As String, buy As Double, sell As Double, sid As Long) As Long
        Return stpGood(Enums.TriAction.Insert, code, "", name, 0, sid, 0, buy, sell, 0, 0, 0, 0, 0, 0, 0, 0, 0, False, False, False, False, False,
                       1, "عدد", "", 0, 0, 0, 0, False, 0, False, 0, True, "")
    End Function
End Class
