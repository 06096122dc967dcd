' Saves and checks person records in the Persons table over the shared cnnAccounting connection,
' which must already be open because no method here opens or closes it. Insert and Update format
' numeric and flag fields straight into the SQL text and bind the free-text fields as parameters
' through AddTextParameters, so both statements rely on the same nineteen parameter names. Insert,
' Update and Delete show a SqlException in a message box and return Nothing or False instead of
' throwing it. The two duplicate checks return True when the caller may go ahead and False when it
' should stop.
Option Compare Text
Public Class DAPerson

    ''' <summary>
    ''' Holds the SQL text of the latest Insert or Update, and each call overwrites it, so it
    ''' carries nothing from one call to the next.
    ''' </summary>
    Private cmdText As String

    ''' <summary>
    ''' Every value is turned into a string before binding, so all these parameters are sent as
    ''' text, and a Nothing value becomes an empty string rather than a database NULL.
    ''' </summary>
    Private Sub AddText(ByVal myCmd As SqlClient.SqlCommand, ByVal Name As String, ByVal Value As Object)
        myCmd.Parameters.AddWithValue(Name, String.Format("{0}", Value))
    End Sub

    ''' <summary>
    ''' The names bound here must match the @ placeholders in both the Insert and Update statements,
    ''' and a missing one makes the command fail when it runs.
    ''' </summary>
    Private Sub AddTextParameters(ByVal myCmd As SqlClient.SqlCommand, ByVal Person As BOPerson)
        AddText(myCmd, "@Caption", Person.Caption)
        AddText(myCmd, "@PName", Person.PName)
        AddText(myCmd, "@HTel", Person.HTel)
        AddText(myCmd, "@STel", Person.STel)
        AddText(myCmd, "@MTel", Person.MTel)
        AddText(myCmd, "@Fax", Person.Fax)
        AddText(myCmd, "@HAddress", Person.HAddress)
        AddText(myCmd, "@SAddress", Person.SAddress)
        AddText(myCmd, "@Description", Person.Description)
        AddText(myCmd, "@BirthDate", Person.BirthDate)
        AddText(myCmd, "@NickName", Person.NickName)
        AddText(myCmd, "@CompanyName", Person.CompanyName)
        AddText(myCmd, "@BusinessTitle", Person.BusinessTitle)
        AddText(myCmd, "@EconomicCode", Person.EconomicCode)
        AddText(myCmd, "@PostalCode", Person.PostalCode)
        AddText(myCmd, "@NationalCode", Person.NationalCode)
        AddText(myCmd, "@AccountNo", Person.AccountNo)
        AddText(myCmd, "@ShabaNo", Person.ShabaNo)
        AddText(myCmd, "@ATMCardNo", Person.ATMCardNo)
    End Sub

    Public Function Insert(ByRef Person As BOPerson) As Long?
        ' Decimal fields use the invariant culture, so 12.5 is written as 12.5 even where the
        ' local decimal separator is a comma. Flags are negated because CInt(True) is -1 in Visual
        ' Basic, so True becomes 1 and False becomes 0.
        cmdText = String.Format("insert into Persons(Code,Caption,PName,HTel,STel,MTel,Fax,HAddress,SAddress,Credit,Description,PGID,MtPercent,FiCode,Active,BirthDate,NickName,CompanyName,BusinessTitle,EconomicCode,PostalCode,NationalCode,AccountNo,ShabaNo,ATMCardNo,DiscountPercent,IsDriver)values({0},@Caption,@PName,@HTel,@STel,@MTel,@Fax,@HAddress,@SAddress,{1},@Description,{2},{3},{4},{5},@BirthDate,@NickName,@CompanyName,@BusinessTitle,@EconomicCode,@PostalCode,@NationalCode,@AccountNo,@ShabaNo,@ATMCardNo,{6},{7});select SCOPE_IDENTITY()", Person.Code.ToString, Person.Credit.ToString(System.Globalization.CultureInfo.InvariantCulture), Person.PGID.ToString, Person.MtPercent.ToString(System.Globalization.CultureInfo.InvariantCulture), Person.FiCode.ToString, (-CInt(Person.Active)).ToString, Person.DiscountPercent.ToString(System.Globalization.CultureInfo.InvariantCulture), -CInt(Person.IsDriver))
        Using myCmd As New SqlClient.SqlCommand
            myCmd.CommandText = cmdText
            myCmd.Connection = cnnAccounting
            AddTextParameters(myCmd, Person)
            Try
                ' The insert's own batch returns the ID of the row just inserted. An empty result
                ' becomes 0.
                Dim IDNumber = myCmd.ExecuteScalar
                If IsNothing(IDNumber) OrElse IsDBNull(IDNumber) Then IDNumber = 0
                ' Person is passed ByRef and gets the new ID here, so the caller's object changes
                ' as well as the returned value.
                Person.ID = IDNumber
            Catch myex As SqlClient.SqlException
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & _
                              "اطلاعات ثبت نشد" & vbCrLf & myex.Message, MsgBoxStyle.Critical, myex.Number)
                ' On failure the error number becomes the message box title, Nothing is returned,
                ' and Person.ID is left unchanged.
                Insert = Nothing
                Exit Function
            End Try
        End Using
        Insert = Person.ID
    End Function

    Public Function Update(ByRef Person As BOPerson) As Boolean
        ' Fields are formatted as in Insert, and the {8} slot holds Person.ID to pick the row.
        cmdText = String.Format("update Persons set Code={0},Caption=@Caption,PName=@PName,HTel=@HTel,STel=@STel,MTel=@MTel,Fax=@Fax,HAddress=@HAddress,SAddress=@SAddress,Credit={1},Description=@Description,PGID={2},MtPercent={3},FiCode={4},Active={5},BirthDate=@BirthDate,NickName=@NickName,CompanyName=@CompanyName,BusinessTitle=@BusinessTitle,EconomicCode=@EconomicCode,PostalCode=@PostalCode,NationalCode=@NationalCode,AccountNo=@AccountNo,ShabaNo=@ShabaNo,ATMCardNo=@ATMCardNo,DiscountPercent={6},ISDriver={7} where ID={8}", Person.Code.ToString, Person.Credit.ToString(System.Globalization.CultureInfo.InvariantCulture), Person.PGID.ToString, Person.MtPercent.ToString(System.Globalization.CultureInfo.InvariantCulture), Person.FiCode.ToString, (-CInt(Person.Active)).ToString, Person.DiscountPercent.ToString(System.Globalization.CultureInfo.InvariantCulture), -CInt(Person.IsDriver), Person.ID)
        Using myCmd As New SqlClient.SqlCommand
            myCmd.CommandText = cmdText
            myCmd.Connection = cnnAccounting
            AddTextParameters(myCmd, Person)
            Try
                myCmd.ExecuteNonQuery()
            Catch myex As SqlClient.SqlException
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & _
                              "اطلاعات ثبت نشد" & vbCrLf & myex.Message, MsgBoxStyle.Critical, myex.Number)
                Update = False
                Exit Function
            End Try
        End Using
        ' True only means no SqlException occurred, and the affected row count is not checked, so
        ' an ID that matches no row still reports success.
        Update = True
    End Function

    Public Function Delete(ByVal ID As ULong, Optional ByVal Warning As Boolean = True) As Boolean
        If Warning Then
            ' DefaultButton2 makes No the default, so pressing Enter cancels, and a No answer
            ' returns False without touching the database.
            If MsgBox("آیا مطمئن به حذف ردیف انتخاب شده هستید؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then
                Delete = False
                Exit Function
            End If
        End If
        Using myCmd As New SqlClient.SqlCommand
            myCmd.CommandText = String.Format("delete from Persons where ID={0}", ID)
            myCmd.Connection = cnnAccounting
            Try
                myCmd.ExecuteNonQuery()
            Catch myex As SqlClient.SqlException
                MsgBox("خطایی در روند ثبت اطلاعات به وجود آمده است" & vbCrLf & _
                              "اطلاعات ثبت نشد" & vbCrLf & myex.Message, MsgBoxStyle.Critical, myex.Number)
                Delete = False
                Exit Function
            End Try
        End Using
        Delete = True
    End Function

    ''' <summary>
    ''' Returns True when Code is free and False, after a message, when another row already has it.
    ''' A nonzero ID leaves that row out so an edited record does not clash with itself: Code 5 with
    ''' ID 12 gives "where Code=5 and ID&lt;&gt;12".
    ''' </summary>
    Public Function DuplicateCode(ByVal Code As UInt32, Optional ByVal ID As UInt32 = 0) As Boolean
        Using myCmd As New SqlClient.SqlCommand
            myCmd.CommandText = "select count(*) from Persons where Code=" & Code.ToString
            If ID > 0 Then
                myCmd.CommandText &= " and ID<>" & ID.ToString
            End If
            myCmd.Connection = cnnAccounting
            ' Database errors here are not caught and reach the caller.
            If Val(myCmd.ExecuteScalar.ToString) > 0 Then
                MsgBox("کد ' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری فارس")
                Return False
            End If
        End Using
        Return True
    End Function

    ''' <summary>
    ''' A duplicate name only warns, so this returns False only when the user answers No. The name
    ''' is trimmed before the lookup, and whether case matters depends on the column's collation.
    ''' </summary>
    Public Function DuplicatePName(ByVal PName As String, Optional ByVal ID As UInt32 = 0) As Boolean
        Dim Count As Object = Nothing
        Using myCmd As New SqlClient.SqlCommand
            myCmd.CommandText = "select count(*) from Persons where PName=@PName"
            myCmd.Parameters.AddWithValue("@PName", PName.Trim)
            If ID > 0 Then
                myCmd.CommandText &= " and ID<>" & ID
            End If
            myCmd.Connection = cnnAccounting
            Count = myCmd.ExecuteScalar
        End Using
        If IsNothing(Count) OrElse IsDBNull(Count) Then Count = 0
        ' Count is an Object, so this comparison is late-bound, and a missing or NULL result has
        ' already been turned into 0.
        If Count > 0 Then
            If MsgBox("نام  وارد شده تکراری است" & vbCrLf & vbCrLf & "آیا ادامه می دهید؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "حسابداری فارس") = MsgBoxResult.No Then Return False
        End If
        Return True
    End Function


End Class
