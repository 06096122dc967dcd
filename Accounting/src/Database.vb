Imports System.Data.SqlClient
Partial Module Database
    Private _con As SqlConnection
    Private _cmd As SqlCommand

    Public Property Con() As SqlConnection
        Get
            ' Built once on first read; setting Con to Nothing makes the next read rebuild it from
            ' the stored string.
            If _con Is Nothing Then
                _con = New SqlConnection()
                Dim sdr As New SqlConnectionStringBuilder(IxneVio.GetConnString("FarsCS"))
                sdr.AttachDBFilename = ""
                sdr.ConnectionString = sdr.ConnectionString.Replace("AttachDbFilename=;", "")
                _con.ConnectionString = sdr.ConnectionString
            End If
            Return _con
        End Get
        Set(value As SqlConnection)
            _con = value
        End Set
    End Property

    Public Property Cmd() As SqlCommand
        Get
            If _cmd Is Nothing Then
                _cmd = New SqlCommand
                ' Reading Con here creates the connection if needed; replacing Con later does not
                ' rebind a command already created.
                _cmd.Connection = Con
            End If
            Return _cmd
        End Get
        Set(value As SqlCommand)
            _cmd = value
        End Set
    End Property

    ''' <summary>
    ''' Runs each schema update that UpdateQueries holds through Run.DBUpdate, which skips the
    ''' ones versionCtrl already records. UpdateQueries holds no update yet beyond its version
    ''' check, so there is nothing to run.
    ''' </summary>
    Friend Sub CheckUpdates()
    End Sub

End Module
