' Stand-in for one member of the Visual Basic run-time, Microsoft.VisualBasic.Strings.Format, compiled
' into Accounting.exe: the program's own module is found before the imported run-time's.
' Under Mono's run-time, Format of a String value returns the style itself ("12:34:56" as "HH:mm"
' gives "HH:mm"), and the program formats text it reads from the database (the log's and the
' documents' times). A String that reads as a number or as a date/time is formatted as that number
' or date/time; everything else goes to the run-time's Format unchanged.
Module modFormat
    Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
        Dim d As Double, t As Date
        If TypeOf Expression Is String AndAlso Double.TryParse(Expression, d) Then Return Strings.Format(d, Style)
        If TypeOf Expression Is String AndAlso Date.TryParse(Expression, t) Then Return Strings.Format(t, Style)
        Return Strings.Format(Expression, Style)
    End Function
End Module
