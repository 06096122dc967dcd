' Adds to UpdateQueries a count query telling whether versionCtrl records a given version number.
Imports System.Data.SqlClient
Imports ZalleNix.Utility


Partial Module Database
#Region "Update query necessary constants"
    Partial Structure UpdateQueries

        Public Shared GlobalVersionCheck = "SELECT COUNT(*) FROM versionCtrl WHERE versionNo='{0}'"

    End Structure
#End Region

End Module
