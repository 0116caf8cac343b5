' Stand-in for the maker's framework Jallavik.Framework (not available): an RSS 2.0 channel read from its URL.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Xml
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.Core

    ''' <summary>
    ''' One news item; pubDate is Nothing when the feed gives no date that can be read.
    ''' </summary>
    Public Class clRSSItem
        Public Property pubDate As Date?
        Public Property Title As String
        Public Property Link As String
    End Class

    ''' <summary>
    ''' Downloads the feed and reads the channel and its items; throws when it cannot.
    ''' </summary>
    Public Class clRSSChannel
        Private ReadOnly lstItems As New ArrayList

        Public Sub New(sURL As String)
            Dim doc As New XmlDocument With {.XmlResolver = Nothing}
            Using wc As New WebClient
                Using ms As New MemoryStream(wc.DownloadData(sURL))
                    doc.Load(ms)
                End Using
            End Using
            Dim nodChannel As XmlNode = doc.SelectSingleNode("/rss/channel")
            If nodChannel Is Nothing Then Throw New FormatException(BaseApp.GetString("Il documento non è un feed RSS 2.0:") & " " & sURL)
            Title = priText(nodChannel, "title")
            Description = priText(nodChannel, "description")
            Link = priText(nodChannel, "link")
            For Each nodItem As XmlNode In nodChannel.SelectNodes("item")
                Dim item As New clRSSItem With {.Title = priText(nodItem, "title"), .Link = priText(nodItem, "link")}
                Dim dt As DateTimeOffset
                If DateTimeOffset.TryParse(priText(nodItem, "pubDate"), CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal, dt) Then
                    item.pubDate = dt.LocalDateTime
                End If
                lstItems.Add(item)
            Next
        End Sub

        Public ReadOnly Property Title As String
        Public ReadOnly Property Description As String
        Public ReadOnly Property Link As String

        Public Function GetChannelItems() As ArrayList
            Return lstItems
        End Function

        Private Shared Function priText(nod As XmlNode, sName As String) As String
            Dim nodChild As XmlNode = nod.SelectSingleNode(sName)
            Return If(nodChild Is Nothing, String.Empty, nodChild.InnerText.Trim())
        End Function
    End Class

End Namespace
