' Displays an RSS channel in a form. RefreshChannel builds a channel object from URL, fills the
' title, description and site link, and binds the channel's items to grdNews. The grid's events
' then format the date and link cells and open item links, while the site link label opens the
' channel's own link. URL falls back to a fixed default feed address when empty, so after
' construction RefreshChannel always has an address to load. The form never calls RefreshChannel
' itself, so the owner must call it.
Imports Jallavik.Framework.Core
Imports Jallavik.Framework.App
Imports Jallavik.Framework.UI
Imports Jallavik.Framework.Core.Time

Public Class frmRSSViewer
    Implements IAppWinStyle

#Region "Private variables"

    Private sURL As String
    Private feedItems As System.Collections.ArrayList

#End Region


#Region "Public properties"

    ''' <summary>
    ''' Both the getter and the setter substitute the default address for Nothing or an empty
    ''' string, so reading URL never yields an empty value.
    ''' </summary>
    Public Property URL() As String
        Get
            If (String.IsNullOrEmpty(sURL)) Then
                Return "https://feeds.example/it/trasporto-adr?format=feed&type=rss"
            Else
                Return sURL
            End If
        End Get
        Set(ByVal value As String)
            If (String.IsNullOrEmpty(value)) Then
                sURL = "https://feeds.example/it/trasporto-adr?format=feed&type=rss"
            Else
                sURL = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until a refresh succeeds, and is the same list the grid is bound to.
    ''' </summary>
    Public ReadOnly Property Notizie() As System.Collections.ArrayList
        Get
            Return feedItems
        End Get
    End Property

#End Region


#Region "Public methods"

    Public Sub RefreshChannel()
        If Not String.IsNullOrEmpty(URL) Then
            Try
                ' The Using block restores the cursor when the block ends, including when an
                ' exception leaves it.
                Using New clWaitCursor
                    Dim feedChannel As New clRSSChannel(URL)

                    labTitle.Text = feedChannel.Title
                    Me.Text = BaseApp.GetString("Notizie online da") & " " & feedChannel.Title
                    labDescription.Text = feedChannel.Description

                    linkSito.Text = feedChannel.Link
                    ' Link 0 spans the whole label text. For example, a 20-character link gives
                    ' Start 0 and Length 20. LinkData is what linkSito_LinkClicked opens.
                    linkSito.Links(0).Start = 0
                    linkSito.Links(0).Length = feedChannel.Link.Length
                    linkSito.Links(0).LinkData = feedChannel.Link

                    ' Lista degli items di notizie
                    feedItems = feedChannel.GetChannelItems
                    ' Columns are mapped only on the first binding. Later refreshes just swap the
                    ' data source, and turning off AutoGenerateColumns keeps only the designer's
                    ' columns.
                    If (grdNews.DataSource Is Nothing) Then
                        grdNews.AutoGenerateColumns = False
                        grdNews.DataSource = feedItems
                        colPubDate.DataPropertyName = "pubDate"
                        colTitolo.DataPropertyName = "Title"
                        colLink.DataPropertyName = "Link"
                        colLink.UseColumnTextForLinkValue = False
                    Else
                        grdNews.DataSource = feedItems
                    End If

                End Using

            Catch ex As Exception
                ' Occorre dare la possibilità all'utente di poter operare anche senza la connessione al web.
                ' Tale errore non è bloccante ai fini operativi.
                BaseApp.Current.GlobalLogger.Append(ex)
                ' The error is logged and shown but not rethrown, so the form stays usable
                ' offline. Labels already set before the failure keep their new text.
                BaseApp.Current.EventMan.Generate(ex)
                BaseApp.Current.EventMan.Display()

            End Try
        End If
    End Sub

#End Region

#Region "Custom events"

    Private Sub frmRSSViewer_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the indicator set when the form loaded.
        BaseApp.Current.Indicate()
    End Sub

    Private Sub frmRSSViewer_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        BaseApp.Current.Indicate("RTF_frmRSSViewer_Load")
    End Sub

    Private Sub grdNews_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdNews.CellContentClick
        If (e.RowIndex >= 0) Then
            If (e.ColumnIndex = colLink.Index) Then
                ' Value is the bound Link string, not the "Apri" text shown after formatting, so
                ' the real address is opened.
                BaseApp.OpenURL(grdNews(e.ColumnIndex, e.RowIndex).Value.ToString)
            End If
        End If
    End Sub
    Private Sub grdNews_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdNews.CellDoubleClick
        If (e.RowIndex >= 0) Then
            ' A double click anywhere in a data row opens that row's link, whatever column was
            ' clicked.
            BaseApp.OpenURL(grdNews(colLink.Index, e.RowIndex).Value.ToString)
        End If
    End Sub
    Private Sub grdNews_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdNews.CellFormatting
        If (e.RowIndex >= 0 AndAlso e.Value IsNot Nothing) Then
            If (e.ColumnIndex = colLink.Index) Then
                ' Only the displayed text changes. The cell's underlying value keeps the address.
                e.Value = "Apri"
                e.FormattingApplied = True
            ElseIf (e.ColumnIndex = colPubDate.Index) Then
                ' CDate requires pubDate to be convertible to a date.
                e.Value = TimeUtils.DateDS(CDate(e.Value), True)
                e.FormattingApplied = True
            End If
        End If
    End Sub

    Private Sub linkSito_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSito.LinkClicked
        BaseApp.OpenURL(linkSito.Links(0).LinkData.ToString)
    End Sub

#End Region


#Region "Constructor/Destructor"

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Imposta il font dimensionato al DPI.
        BaseApp.FixDefaultFont(MyBase.Controls)

        ' Imposta il look-and-feel scelto dell'utente.
        If BaseApp.Current.ThemeMan IsNot Nothing Then
            BaseApp.Current.ThemeMan.ApplyApplicationStyle(Me)
        End If

        ' Assigning an empty string makes the setter store the default address.
        URL = String.Empty
    End Sub

#End Region
    
#Region "IAppWinStyle implementation"

    ''' <summary>
    ''' Returns panTitolo as the title area for the application's styling.
    ''' </summary>
    Public ReadOnly Property TitleControls() As Control() Implements IAppWinStyle.TitleControls
        Get
            Return New Control() {panTitolo}
        End Get
    End Property

#End Region

End Class
