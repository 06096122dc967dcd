''' <summary>
''' One eye's optical measurement of a person, as DAOpticalProps reads and writes it. ID is 0
''' until the row is inserted.
''' </summary>
Public Class BOOpticalProps
    Public ID As Long = 0
    Public PID As Long
    Public IDate As String
    Public SPH As String
    Public CYL As String
    Public AXIS As String
    Public ADD As String
    Public Height As String
    Public DistanceIPD As String
    Public NearIPD As String
    Public PRISM As String
    Public PrismBase As String
    Public FullColor As Boolean
    Public Gradual As Boolean
    Public IsLeft As Boolean
    Public ColorPercentage As Double
    Public Prescription As Byte()
End Class
