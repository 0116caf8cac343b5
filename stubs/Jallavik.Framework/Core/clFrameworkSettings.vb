' Stand-in for the maker's framework Jallavik.Framework (not available): the framework's own persisted settings
' (language, theme, automatic updates, proxy), one small XML file in the user's application-data folder.
Imports System.IO
Imports System.Reflection

Namespace Jallavik.Framework.Core

    Friend NotInheritable Class clFrameworkSettings

        Private Shared dtSettings As DataTable
        Private Shared ReadOnly oLock As New Object

        ''' <summary>The program: the assembly of the class that inherits BaseApp, else the entry assembly, else this one.</summary>
        Friend Shared ReadOnly Property ProgramAssembly As Assembly
            Get
                Dim asm As Assembly = Assembly.GetEntryAssembly()
                If App.BaseApp.Current IsNot Nothing Then
                    Dim t As Type = App.BaseApp.Current.GetType()
                    Do Until t.BaseType Is GetType(App.BaseApp)
                        t = t.BaseType
                    Loop
                    asm = t.Assembly
                End If
                If asm Is Nothing Then asm = GetType(clFrameworkSettings).Assembly
                Return asm
            End Get
        End Property

        ''' <summary>Folder of the program (where Resources\XML lives).</summary>
        Friend Shared ReadOnly Property ProgramFolder As String
            Get
                Return Path.GetDirectoryName(ProgramAssembly.Location)
            End Get
        End Property

        ''' <summary>~/.config/Jallavik/&lt;program&gt; (created on demand).</summary>
        Friend Shared ReadOnly Property UserFolder As String
            Get
                Dim sFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Jallavik", ProgramAssembly.GetName().Name)
                Directory.CreateDirectory(sFolder)
                Return sFolder
            End Get
        End Property

        Private Shared ReadOnly Property FileName As String
            Get
                Return Path.Combine(UserFolder, "framework.xml")
            End Get
        End Property

        Private Shared Sub priLoad()
            If dtSettings IsNot Nothing Then Exit Sub
            dtSettings = New DataTable("Setting")
            dtSettings.Columns.Add("Key", GetType(String))
            dtSettings.Columns.Add("Value", GetType(String))
            dtSettings.PrimaryKey = New DataColumn() {dtSettings.Columns("Key")}
            If File.Exists(FileName) Then dtSettings.ReadXml(FileName)
        End Sub

        Friend Shared Function GetValue(sKey As String, sDefault As String) As String
            SyncLock oLock
                priLoad()
                Dim dr As DataRow = dtSettings.Rows.Find(sKey)
                If dr Is Nothing OrElse IsDBNull(dr("Value")) Then Return sDefault
                Return CStr(dr("Value"))
            End SyncLock
        End Function

        Friend Shared Sub SetValue(sKey As String, sValue As String)
            SyncLock oLock
                priLoad()
                Dim dr As DataRow = dtSettings.Rows.Find(sKey)
                If dr Is Nothing Then
                    dtSettings.Rows.Add(sKey, sValue)
                Else
                    dr("Value") = sValue
                End If
                dtSettings.WriteXml(FileName, XmlWriteMode.WriteSchema)
            End SyncLock
        End Sub

    End Class

End Namespace
