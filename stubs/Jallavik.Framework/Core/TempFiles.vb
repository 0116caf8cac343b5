' Stand-in for the maker's framework Jallavik.Framework (not available): the framework's temporary files, kept in
' one folder per program run and removed by Clean.
Imports System.IO

Namespace Jallavik.Framework.Core

    Public NotInheritable Class TempFiles

        ''' <summary>Folder for the framework's temporary files (created on demand).</summary>
        Public Shared ReadOnly Property Folder As String
            Get
                Dim sFolder As String = Path.Combine(Path.GetTempPath(), "Jallavik.Framework." & Process.GetCurrentProcess().Id)
                Directory.CreateDirectory(sFolder)
                Return sFolder
            End Get
        End Property

        ''' <summary>Deletes the temporary files; files still in use stay until the next Clean.</summary>
        Public Shared Sub Clean()
            For Each sFile As String In Directory.GetFiles(Folder)
                Try
                    File.Delete(sFile)
                Catch ex As IOException
                Catch ex As UnauthorizedAccessException
                End Try
            Next
        End Sub

    End Class

End Namespace
