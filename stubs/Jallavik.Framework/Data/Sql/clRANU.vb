' Stand-in for the maker's framework Jallavik.Framework (not available): backup and restore of the database.
Imports System.Data.SqlClient
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.Data.Sql

    ''' <summary>
    ''' Backs up the program's database to a file and restores it from one (BACKUP / RESTORE DATABASE). Errors are
    ''' thrown to the caller.
    ''' </summary>
    Public Class clRANU

        Public Function DeprecatedBackupDatabase(sFileName As String) As Boolean
            priRun("BACKUP DATABASE {0} TO DISK = @File", sFileName)
            Return True
        End Function

        Public Function DeprecatedRestoreDatabase(sFileName As String) As Boolean
            priRun("RESTORE DATABASE {0} FROM DISK = @File WITH REPLACE", sFileName)
            Return True
        End Function

        Private Shared Sub priRun(sSQL As String, sFileName As String)
            Dim sConnection As String = BaseApp.Current.ConnectionMan.MyConnection.ConnectionString
            Dim sDatabase As String = New SqlConnectionStringBuilder(sConnection).InitialCatalog
            Using cn As New SqlConnection(sConnection)
                Using cmd As New SqlCommand(String.Format(sSQL, "[" & sDatabase.Replace("]", "]]") & "]"), cn)
                    cmd.Parameters.Add("@File", SqlDbType.NVarChar, 260).Value = sFileName
                    cn.Open()
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace
