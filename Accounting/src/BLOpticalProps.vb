''' <summary>
''' The forms' way to the optical measurements: it hands each call on to DAOpticalProps, and asks
''' before a delete when told to.
''' </summary>
Public Class BLOpticalProps
    Private ReadOnly da As New DAOpticalProps

    Public Shared Function FetchData(ByVal FDate As String, ByVal TDate As String, ByVal PID As Long) As DataTable
        Return DAOpticalProps.FetchData(FDate, TDate, PID)
    End Function

    Public Function Insert(ByRef OpticalProps As BOOpticalProps) As UInteger
        Return da.Insert(OpticalProps)
    End Function

    Public Function Update(ByRef OpticalProps As BOOpticalProps) As UInteger
        Return da.Update(OpticalProps)
    End Function

    ''' <summary>
    ''' Returns the deleted row count, or 0 when the user answers No to the question.
    ''' </summary>
    Public Function Delete(ByVal ID As ULong, ByVal Confirm As Boolean) As ULong
        If Confirm AndAlso MsgBox("آیا مطمئن به حذف رديف انتخاب شده هستید؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return 0
        Return da.Delete(ID)
    End Function
End Class
