' Stand-in for the maker's framework Jallavik.Framework (not available): the per-language string store
' Resources\XML\Strings.<lang>.xml (strings, message catalogue, RTF help texts), loaded on first use and again
' whenever the language changes.
Imports System.IO

Namespace Jallavik.Framework.Core

    Friend NotInheritable Class clStringStore

        Private Shared dsStore As DataSet
        Private Shared sLoadedLang As String
        Private Shared dicStrings As Dictionary(Of String, String)
        Private Shared dicMessages As Dictionary(Of Integer, DataRow)
        Private Shared dicHelp As Dictionary(Of String, String)
        Private Shared ReadOnly oLock As New Object

        Private Shared ReadOnly Property CurrentLang As String
            Get
                Dim sLang As String = App.BaseApp.Localisation
                If String.IsNullOrEmpty(sLang) Then sLang = "it"
                Return sLang
            End Get
        End Property

        Friend Shared ReadOnly Property FileName As String
            Get
                Return Path.Combine(clFrameworkSettings.ProgramFolder, "Resources", "XML", "Strings." & CurrentLang & ".xml")
            End Get
        End Property

        ''' <summary>The loaded store (tables String, Message, Help), for the message editor.</summary>
        Friend Shared ReadOnly Property Store As DataSet
            Get
                SyncLock oLock
                    priEnsure()
                    Return dsStore
                End SyncLock
            End Get
        End Property

        Private Shared Sub priEnsure()
            If dsStore IsNot Nothing AndAlso sLoadedLang = CurrentLang Then Exit Sub
            Dim ds As New DataSet("Strings")
            With ds.Tables.Add("String").Columns
                .Add("Key") : .Add("Value")
            End With
            With ds.Tables.Add("Message").Columns
                .Add("ID") : .Add("Text") : .Add("Buttons") : .Add("Icon")
            End With
            With ds.Tables.Add("Help").Columns
                .Add("Key") : .Add("Rtf")
            End With
            Try
                If File.Exists(FileName) Then ds.ReadXml(FileName, XmlReadMode.IgnoreSchema)
            Catch ex As Exception
                ds.Clear()
                App.BaseApp.Current?.GlobalLogger.Append(ex)
            End Try
            dsStore = ds
            sLoadedLang = CurrentLang
            priIndex()
        End Sub

        Private Shared Sub priIndex()
            dicStrings = New Dictionary(Of String, String)
            For Each dr As DataRow In dsStore.Tables("String").Rows
                If Not IsDBNull(dr("Key")) AndAlso Not IsDBNull(dr("Value")) Then dicStrings(CStr(dr("Key"))) = CStr(dr("Value"))
            Next
            dicMessages = New Dictionary(Of Integer, DataRow)
            For Each dr As DataRow In dsStore.Tables("Message").Rows
                Dim iID As Integer
                If Not IsDBNull(dr("ID")) AndAlso Integer.TryParse(CStr(dr("ID")), iID) Then dicMessages(iID) = dr
            Next
            dicHelp = New Dictionary(Of String, String)
            For Each dr As DataRow In dsStore.Tables("Help").Rows
                If Not IsDBNull(dr("Key")) AndAlso Not IsDBNull(dr("Rtf")) Then dicHelp(CStr(dr("Key"))) = CStr(dr("Rtf"))
            Next
        End Sub

        ''' <summary>Writes the store back (message editor) and re-reads it.</summary>
        Friend Shared Sub Save()
            SyncLock oLock
                dsStore.WriteXml(FileName)
                priIndex()
            End SyncLock
        End Sub

        ''' <summary>The value of sKey, or sKey itself when there is none.</summary>
        Friend Shared Function GetString(sKey As String) As String
            If sKey Is Nothing Then Return Nothing
            SyncLock oLock
                priEnsure()
                Dim sValue As String = Nothing
                If dicStrings.TryGetValue(sKey, sValue) Then Return sValue
                Return sKey
            End SyncLock
        End Function

        ''' <summary>The catalogue row (ID, Text, Buttons, Icon) of a message, or Nothing.</summary>
        Friend Shared Function GetMessage(iID As Integer) As DataRow
            SyncLock oLock
                priEnsure()
                Dim dr As DataRow = Nothing
                dicMessages.TryGetValue(iID, dr)
                Return dr
            End SyncLock
        End Function

        ''' <summary>The RTF help text of sKey, or Nothing.</summary>
        Friend Shared Function GetHelp(sKey As String) As String
            SyncLock oLock
                priEnsure()
                Dim sRtf As String = Nothing
                dicHelp.TryGetValue(sKey, sRtf)
                Return sRtf
            End SyncLock
        End Function

    End Class

End Namespace
