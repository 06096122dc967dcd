' Defines a plain record of person fields and a data-access class that reads and writes optical
' measurement rows through stored procedures and checks the Persons table for repeated codes or
' names. Every command runs on the shared cnnAccounting connection, which none of these methods
' opens or closes, so it must already be open when they are called. Insert and Update take a
' BOOpticalProps by reference. Insert writes the new database key back into it, and Update and
' Delete then locate rows by that key. The duplicate checks return True when the value is free and
' False after showing an error box.
Imports Accounting.DALModel
Imports System.Data.SqlClient

''' <summary>
''' Flat holder of one person's contact, banking and status fields. ID starts at 0, which matches
''' the default the duplicate checks below use for a record that has no key yet.
''' </summary>
Public Class BOPerson
    Public ID As UInteger = 0
    Public Code As UInteger
    Public Caption As String
    Public PName As String
    Public HTel As String
    Public STel As String
    Public MTel As String
    Public Fax As String
    Public HAddress As String
    Public SAddress As String
    Public Credit As Double
    Public MtPercent As Double
    Public Description As String
    Public PGID As UInteger
    Public FiCode As UShort
    Public Active As Boolean
    Public BirthDate As String
    Public NickName As String
    Public CompanyName As String
    Public BusinessTitle As String
    Public EconomicCode As String
    Public PostalCode As String
    Public NationalCode As String
    Public AccountNo As String
    Public ShabaNo As String
    Public ATMCardNo As String
    Public DiscountPercent As Double
    Public IsDriver As Boolean
End Class

Public Class DAOpticalProps
    Dim cmdText As String
    ''' <summary>
    ''' Shared, so callers need no instance. Returns every row the procedure yields for the range
    ''' FDate to TDate and the given PID, or an empty table when none match. The dates go in as
    ''' strings, so they must be in the format the procedure expects.
    ''' </summary>
    Public Shared Function FetchData(ByVal FDate As String, ByVal TDate As String, ByVal PID As Long) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlClient.SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "OpticalPropsSelect"
            cmd.Parameters.AddWithValue("@FDate", FDate)
            cmd.Parameters.AddWithValue("@TDate", TDate)
            cmd.Parameters.AddWithValue("@PID", PID)
            cmd.Connection = cnnAccounting
            Try
                dt.Load(cmd.ExecuteReader)
            Catch sqlerr As SqlException
                Throw sqlerr
            End Try
        End Using
        Return dt
    End Function

    Public Function Insert(ByRef OpticalProps As BOOpticalProps) As UInteger
        Using cmd As New SqlClient.SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "OpticalPropsInsert"
            cmd.Parameters.AddWithValue("@IDate", OpticalProps.IDate)
            cmd.Parameters.AddWithValue("@SPH", OpticalProps.SPH)
            cmd.Parameters.AddWithValue("@CYL", OpticalProps.CYL)
            cmd.Parameters.AddWithValue("@AXIS", OpticalProps.AXIS)
            cmd.Parameters.AddWithValue("@ADD", OpticalProps.ADD)
            cmd.Parameters.AddWithValue("@Height", OpticalProps.Height)
            cmd.Parameters.AddWithValue("@DistanceIPD", OpticalProps.DistanceIPD)
            cmd.Parameters.AddWithValue("@NearIPD", OpticalProps.NearIPD)
            cmd.Parameters.AddWithValue("@PRISM", OpticalProps.PRISM)
            cmd.Parameters.AddWithValue("@PrismBase", OpticalProps.PrismBase)
            cmd.Parameters.AddWithValue("@FullColor", OpticalProps.FullColor)
            cmd.Parameters.AddWithValue("@Gradual", OpticalProps.Gradual)
            cmd.Parameters.AddWithValue("@ColorPercentage", OpticalProps.ColorPercentage)
            cmd.Parameters.AddWithValue("@IsLeft", OpticalProps.IsLeft)
            cmd.Parameters.Add("@PID", SqlDbType.BigInt).Value = OpticalProps.PID
            cmd.Parameters.Add("@Prescription", SqlDbType.Image).Value = OpticalProps.Prescription
            ' Output parameter that the procedure fills with the new row's key, read back once the
            ' command has run.
            cmd.Parameters.Add("@ID", SqlDbType.BigInt).Direction = ParameterDirection.Output
            cmd.Connection = cnnAccounting
            Try
                ' The function result is the affected-row count from ExecuteNonQuery, not the new
                ' key; the key arrives only through @ID.
                Insert = cmd.ExecuteNonQuery
                ' Because OpticalProps is passed ByRef, the caller's variable receives the new
                ' key, ready for later Update or Delete calls.
                OpticalProps.ID = cmd.Parameters("@ID").Value
            Catch sqlerr As SqlException
                Throw sqlerr
            End Try
        End Using
    End Function

    Public Function Update(ByRef OpticalProps As BOOpticalProps) As UInteger
        Using cmd As New SqlClient.SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "OpticalPropsUpdate"
            cmd.Parameters.AddWithValue("@IDate", OpticalProps.IDate)
            cmd.Parameters.AddWithValue("@SPH", OpticalProps.SPH)
            cmd.Parameters.AddWithValue("@CYL", OpticalProps.CYL)
            cmd.Parameters.AddWithValue("@AXIS", OpticalProps.AXIS)
            cmd.Parameters.AddWithValue("@ADD", OpticalProps.ADD)
            cmd.Parameters.AddWithValue("@Height", OpticalProps.Height)
            cmd.Parameters.AddWithValue("@DistanceIPD", OpticalProps.DistanceIPD)
            cmd.Parameters.AddWithValue("@NearIPD", OpticalProps.NearIPD)
            cmd.Parameters.AddWithValue("@PRISM", OpticalProps.PRISM)
            cmd.Parameters.AddWithValue("@PrismBase", OpticalProps.PrismBase)
            cmd.Parameters.AddWithValue("@FullColor", OpticalProps.FullColor)
            cmd.Parameters.AddWithValue("@Gradual", OpticalProps.Gradual)
            cmd.Parameters.AddWithValue("@ColorPercentage", OpticalProps.ColorPercentage)
            cmd.Parameters.AddWithValue("@IsLeft", OpticalProps.IsLeft)
            cmd.Parameters.Add("@Prescription", SqlDbType.Image).Value = OpticalProps.Prescription
            ' Unlike Insert, no @PID is sent here; the row is found by @ID alone, so ID must hold
            ' the key set by Insert.
            cmd.Parameters.Add("@ID", SqlDbType.BigInt).Value = OpticalProps.ID
            cmd.Connection = cnnAccounting
            Try
                Return cmd.ExecuteNonQuery
            Catch sqlerr As SqlException
                Throw sqlerr
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Removes the row whose key is ID and returns the affected-row count.
    ''' </summary>
    Public Function Delete(ByVal ID As ULong) As UInteger
        Using cmd As New SqlClient.SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "OpticalPropsDelete"
            cmd.Parameters.Add("@ID", SqlDbType.BigInt).Value = ID
            cmd.Connection = cnnAccounting
            Try
                Return cmd.ExecuteNonQuery
            Catch sqlerr As SqlException
                Throw sqlerr
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Returns True when Code is not yet used in Persons. Passing the current record's ID excludes
    ''' that row, so re-saving an unchanged record is not flagged. For example, Code=15 and ID=7
    ''' build "select count(*) from Persons where Code=15 and ID&lt;&gt;7", while ID=0 checks every
    ''' row.
    ''' </summary>
    Public Function DuplicateCode(ByVal Code As UInteger, Optional ByVal ID As UInteger = 0) As Boolean
        Using cmd As New SqlClient.SqlCommand
            cmd.CommandText = "select count(*) from Persons where Code=" & Code.ToString
            If ID > 0 Then cmd.CommandText &= " and ID<>" & ID.ToString
            cmd.Connection = cnnAccounting
            ' ExecuteScalar returns the count as an object; ToString followed by Val turns it into
            ' a number before the comparison with zero.
            If Val(cmd.ExecuteScalar.ToString) > 0 Then
                MsgBox("کد ' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری فارس")
                Return False
            End If
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Uses the same True-means-free rule as DuplicateCode, but for names. PName is trimmed before
    ''' the lookup, so " X " and "X" are checked alike.
    ''' </summary>
    Public Function DuplicatePName(ByVal PName As String, Optional ByVal ID As UInteger = 0) As Boolean
        Using cmd As New SqlClient.SqlCommand
            cmd.CommandText = "select count(ID) from Persons where PName=@PName"
            cmd.Parameters.AddWithValue("@PName", PName.Trim)
            ' The ID clause is appended after the parameter is added. This order works because the
            ' parameter binds by name when the command runs.
            If ID > 0 Then cmd.CommandText &= " and ID<>" & ID.ToString
            cmd.Connection = cnnAccounting
            If Val(cmd.ExecuteScalar.ToString) > 0 Then
                MsgBox("نام' وارد شده تکراری است '", MsgBoxStyle.Critical, "حسابداری فارس")
                Return False
            End If
        End Using
        Return True
    End Function
End Class
