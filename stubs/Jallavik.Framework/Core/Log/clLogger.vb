' Stand-in for the maker's framework Jallavik.Framework (not available): the exception log (BaseApp.GlobalLogger),
' a text file framework.log beside the framework settings.
Imports System.IO

Namespace Jallavik.Framework.Core.Log

    Public Class clLogger

        Private ReadOnly oLock As New Object

        ''' <summary>Appends the exception with date and time to the log; never throws.</summary>
        Public Sub Append(ex As Exception)
            If ex Is Nothing Then Exit Sub
            Try
                Dim sLine As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & ex.ToString & Environment.NewLine
                System.Diagnostics.Trace.WriteLine(sLine)
                SyncLock oLock
                    File.AppendAllText(Path.Combine(clFrameworkSettings.UserFolder, "framework.log"), sLine)
                End SyncLock
            Catch
            End Try
        End Sub

    End Class

End Namespace
