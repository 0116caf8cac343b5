' Stand-in for the maker's framework Jallavik.Framework (not available): the database revision check and upgrade.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.AutoUpdater

    ''' <summary>
    ''' The database records its revision per product in fraVersione (CI = product code, Versione). An upgrade step to
    ''' revision n runs the script Resources\SQL\&lt;product&gt;.&lt;n&gt;.sql beside the program when there is one (batches
    ''' split at GO lines), then records revision n.
    ''' </summary>
    Public Class clAutoFixer
        Private sProductCode As String

        Public Property ConnectionString As String

        ''' <summary>
        ''' Revision of the database for the product (the last one asked when none is given); 0 when the database holds
        ''' none or cannot be read.
        ''' </summary>
        Public Function RevisionCheck(Optional sProduct As String = Nothing) As Integer
            If sProduct IsNot Nothing Then sProductCode = sProduct
            Try
                Using cn As New SqlConnection(ConnectionString)
                    Using cmd As New SqlCommand("SELECT MAX(Versione) FROM fraVersione WHERE CI = @CI", cn)
                        cmd.Parameters.Add("@CI", SqlDbType.NVarChar, 20).Value = sProductCode
                        cn.Open()
                        Dim o As Object = cmd.ExecuteScalar()
                        Return If(o Is Nothing OrElse o Is DBNull.Value, 0, Convert.ToInt32(o))
                    End Using
                End Using
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
                Return 0
            End Try
        End Function

        ''' <summary>
        ''' Brings the database from revision iVersion - 1 to iVersion.
        ''' </summary>
        Public Sub UpgradeStep(iVersion As Integer)
            Dim sScript As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "SQL", sProductCode & "." & iVersion & ".sql")
            Using cn As New SqlConnection(ConnectionString)
                cn.Open()
                If File.Exists(sScript) Then
                    For Each sBatch As String In Regex.Split(File.ReadAllText(sScript), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                        If sBatch.Trim().Length > 0 Then
                            Using cmd As New SqlCommand(sBatch, cn)
                                cmd.ExecuteNonQuery()
                            End Using
                        End If
                    Next
                End If
                Using cmd As New SqlCommand("UPDATE fraVersione SET Versione = @Versione WHERE CI = @CI", cn)
                    cmd.Parameters.Add("@Versione", SqlDbType.Int).Value = iVersion
                    cmd.Parameters.Add("@CI", SqlDbType.NVarChar, 20).Value = sProductCode
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace
