' Builds a collapsible navigation side panel with three bands: the document archive and recent
' documents, MDI window commands with the list of open child windows, and regulation help pages.
' Init must run once after the control sits on an MDI container form; it fills the trees and image
' lists, loads the recent table and hooks the table and MDI events. Clicks on any inner tree are
' forwarded through NodeMouseClick with the tree as sender, so the host reacts using each node's
' Name and Tag. The recent tree and the window list are rebuilt only while their band is active,
' and group heights are recomputed whenever the band, size or a group header changes.
Imports Jallavik.Framework.App
Imports Jallavik.Framework.UI.Narbware

Imports Jallavik.Framework.UI.RTF

Namespace UI
Public Class ucCassNavibar

    Implements Jallavik.Framework.App.IAppWinIndicationText


    ''' <summary>
    ''' Width the control had before the bar collapsed, restored when it expands again.
    ''' </summary>
    Dim iBeforeWD As Integer = 0
    ''' <summary>
    ''' Last collapsed state seen by navMain_Resize; only a difference from the current state counts
    ''' as a collapse or an expansion.
    ''' </summary>
    Dim boBeforeCollapsed As Boolean = False
    ''' <summary>
    ''' The three help boxes always receive the same RTF from IndicateControlsText; Init docks each
    ''' one into a help group on a different band, so the hint stays visible whichever band is
    ''' active.
    ''' </summary>
    Dim rtfHelp1 As New ExtendedRichTextBox With {
        .BorderStyle = BorderStyle.None, .BulletStyle = ExtendedRichTextBox.AdvRichTextBulletStyle.Standard, .BulletType = ExtendedRichTextBox.AdvRichTextBulletType.Circle,
        .DetectUrls = False, .Name = "rtfHelp1", .SelectionAlignment = TextAlign.Center, .Size = New Size(185, 235), .Text = String.Empty}
    Dim rtfHelp2 As New ExtendedRichTextBox With {
        .BorderStyle = BorderStyle.None, .BulletStyle = ExtendedRichTextBox.AdvRichTextBulletStyle.Standard, .BulletType = ExtendedRichTextBox.AdvRichTextBulletType.Circle,
        .DetectUrls = False, .Name = "rtfHelp2", .SelectionAlignment = TextAlign.Center, .Size = New Size(185, 235), .Text = String.Empty}
    Dim rtfHelp3 As New ExtendedRichTextBox With {
        .BorderStyle = BorderStyle.None, .BulletStyle = ExtendedRichTextBox.AdvRichTextBulletStyle.Standard, .BulletType = ExtendedRichTextBox.AdvRichTextBulletType.Circle,
        .DetectUrls = False, .Name = "rtfHelp3", .SelectionAlignment = TextAlign.Center, .Size = New Size(185, 235), .Text = String.Empty}
    ''' <summary>
    ''' Environment.TickCount of the last recent-tree update that found rows; 0 means the next
    ''' update reads every row of tableRecenti.
    ''' </summary>
    Dim iLastTick As Integer = 0
    ''' <summary>
    ''' Shared "Recenti" table from the application's locale data set; stays Nothing if that table
    ''' is absent, which disables all recent-document updates.
    ''' </summary>
    Dim tableRecenti As DataTable
    ''' <summary>
    ''' Open MDI children in most-recently-activated order, index 0 being the newest; reached
    ''' through the Forms property, which creates it on demand.
    ''' </summary>
    Dim lsForms As List(Of Form)
    ''' <summary>
    ''' Set once Init has completed, so repeated Init calls do nothing and return True.
    ''' </summary>
    Dim boInit As Boolean = False

    ''' <summary>
    ''' Checks the event list first so no EventArgs is built when nobody is subscribed.
    ''' </summary>
    Protected Sub OnExpandedChanged()
        If (Me.Events("ExpandedChanged") IsNot Nothing) Then
            Dim EArgs As New EventArgs
            RaiseEvent ExpandedChanged(Me, EArgs)
        End If
    End Sub

    ''' <summary>
    ''' Subscribers are stored in the component's Events list under a string key, combining
    ''' delegates by hand; once the last subscriber is removed the entry holds Nothing and raising
    ''' does nothing.
    ''' </summary>
    Public Custom Event ExpandedChanged As EventHandler
        AddHandler(ByVal value As EventHandler)
            Dim handler As EventHandler = CType(Me.Events("ExpandedChanged"), EventHandler)
            If handler Is Nothing Then
                Me.Events.AddHandler("ExpandedChanged", value)
            Else
                Me.Events("ExpandedChanged") = CType([Delegate].Combine(handler, value), EventHandler)
            End If
        End AddHandler
        RemoveHandler(ByVal value As EventHandler)
            Dim handler As EventHandler = CType(Me.Events("ExpandedChanged"), EventHandler)
            If handler Is Nothing Then
                Me.Events.RemoveHandler("ExpandedChanged", value)
            Else
                Me.Events("ExpandedChanged") = CType([Delegate].Remove(handler, value), EventHandler)
            End If
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
            Dim handler As EventHandler = CType(Me.Events("ExpandedChanged"), EventHandler)
            If handler IsNot Nothing Then
                handler.Invoke(sender, e)
            End If
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Stored in the Events list like ExpandedChanged; raised for clicks on any of the five inner
    ''' trees, with that tree as sender.
    ''' </summary>
    Public Custom Event NodeMouseClick As EventHandler(Of TreeNodeMouseClickEventArgs)
        AddHandler(ByVal value As EventHandler(Of TreeNodeMouseClickEventArgs))
            Dim handler As EventHandler(Of TreeNodeMouseClickEventArgs) = CType(Me.Events("NodeMouseClick"), EventHandler(Of TreeNodeMouseClickEventArgs))
            If handler Is Nothing Then
                Me.Events.AddHandler("NodeMouseClick", value)
            Else
                Me.Events("NodeMouseClick") = CType([Delegate].Combine(handler, value), EventHandler(Of TreeNodeMouseClickEventArgs))
            End If
        End AddHandler
        RemoveHandler(ByVal value As EventHandler(Of TreeNodeMouseClickEventArgs))
            Dim handler As EventHandler(Of TreeNodeMouseClickEventArgs) = CType(Me.Events("NodeMouseClick"), EventHandler(Of TreeNodeMouseClickEventArgs))
            If handler Is Nothing Then
                Me.Events.RemoveHandler("NodeMouseClick", value)
            Else
                Me.Events("NodeMouseClick") = CType([Delegate].Remove(handler, value), EventHandler(Of TreeNodeMouseClickEventArgs))
            End If
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)
            Dim handler As EventHandler(Of TreeNodeMouseClickEventArgs) = CType(Me.Events("NodeMouseClick"), EventHandler(Of TreeNodeMouseClickEventArgs))
            If handler IsNot Nothing Then
                handler.Invoke(sender, e)
            End If
        End RaiseEvent
    End Event

    Public Property Collapsed() As Boolean
        Get
            Return Me.navMain.Collapsed
        End Get
        Set(ByVal value As Boolean)
            Me.navMain.Collapsed = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as an Integer so callers need no reference to the navigation bar library; the value
    ''' is cast to NaviLayoutStyle, and any exception from applying it is logged and the layout
    ''' stays as it was.
    ''' </summary>
    Public Property LayoutStyle() As Integer
        Get
            Return CType(Me.navMain.LayoutStyle, Integer)
        End Get
        Set(ByVal value As Integer)
            Try
                Me.navMain.LayoutStyle = CType(value, Guifreaks.NavigationBar.NaviLayoutStyle)
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Only an empty key or "rtf" in any letter case is handled; other keys are ignored. A
    ''' non-empty value is parsed as RTF into all three boxes, an empty one clears them; a parse
    ''' failure is logged and not rethrown.
    ''' </summary>
    Public WriteOnly Property IndicateControlsText(ByVal sKey As String) As String Implements IAppWinIndicationText.IndicateControlsText
        Set(ByVal value As String)
            If String.IsNullOrEmpty(sKey) OrElse sKey.ToLower = "rtf" Then
                Try
                    If Not String.IsNullOrEmpty(value) Then
                        rtfHelp1.Rtf = value
                        rtfHelp2.Rtf = value
                        rtfHelp3.Rtf = value
                    Else
                        rtfHelp1.Text = String.Empty
                        rtfHelp2.Text = String.Empty
                        rtfHelp3.Text = String.Empty
                    End If
                Catch ex As Exception
                    BaseApp.Current.GlobalLogger.Append(ex)
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' Created lazily with room for 10 forms, so callers never see Nothing.
    ''' </summary>
    Public ReadOnly Property Forms() As List(Of Form)
        Get
            If lsForms Is Nothing Then lsForms = New List(Of Form)(10)
            Return lsForms
        End Get
    End Property


    ''' <summary>
    ''' Returns True once set up; any exception escapes before boInit is set, leaving a later call
    ''' to start again from the beginning.
    ''' </summary>
    Public Function Init() As Boolean
        If Not boInit Then
            ' The order of these additions fixes each image's index: 0 to 5 archives, 6 to 12
            ' window commands, 13 help, 14 to 18 document types. The node image indices below and
            ' in priUpdateRecenti depend on it.
            ImagelistFixed.AddFromImage(My.Resources.ArcAll16, il16)
            ImagelistFixed.AddFromImage(My.Resources.arcONU16, il16)
            ImagelistFixed.AddFromImage(My.Resources.arcCER16, il16)
            ImagelistFixed.AddFromImage(My.Resources.arcESE16, il16)
            ImagelistFixed.AddFromImage(My.Resources.arcCLA16, il16)
            ImagelistFixed.AddFromImage(My.Resources.ArcTRA16, il16)
            ImagelistFixed.AddFromImage(My.Resources.tbrGoBack, il16)
            ImagelistFixed.AddFromImage(My.Resources.tbrGoForward, il16)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinClose, il16)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinCloseAll, il16)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinVer, il16)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinOri, il16)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinCascade, il16)
            ImagelistFixed.AddFromImage(My.Resources.tbrHelps16, il16)
            ImagelistFixed.AddFromImage(My.Resources.docXXX16, il16)
            ImagelistFixed.AddFromImage(My.Resources.docONU16, il16)
            ImagelistFixed.AddFromImage(My.Resources.docCER16, il16)
            ImagelistFixed.AddFromImage(My.Resources.docESE16, il16)
            ImagelistFixed.AddFromImage(My.Resources.docCLA16, il16)


            ' il24 keeps the same indices 0 to 18, with a book image at 13, and adds index 19 for
            ' the web-address nodes; priImageIndexFromFormIcon appends form icons after these.
            ImagelistFixed.AddFromImage(My.Resources.ArcAll24, il24)
            ImagelistFixed.AddFromImage(My.Resources.arcONU24, il24)
            ImagelistFixed.AddFromImage(My.Resources.arcCER24, il24)
            ImagelistFixed.AddFromImage(My.Resources.arcESE24, il24)
            ImagelistFixed.AddFromImage(My.Resources.arcCLA24, il24)
            ImagelistFixed.AddFromImage(My.Resources.arcTRA24, il24)
            ImagelistFixed.AddFromImage(My.Resources.tbrGoBacks24, il24)
            ImagelistFixed.AddFromImage(My.Resources.tbrGoForwards24, il24)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinCloses24, il24)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinCloseAlls24, il24)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinVers24, il24)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinOris24, il24)
            ImagelistFixed.AddFromImage(My.Resources.tbrWinCascades24, il24)

            ImagelistFixed.AddFromImage(My.Resources.bookInfos24, il24)
            ImagelistFixed.AddFromImage(My.Resources.docXXX24, il24)
            ImagelistFixed.AddFromImage(My.Resources.docONU24, il24)
            ImagelistFixed.AddFromImage(My.Resources.docCER24, il24)
            ImagelistFixed.AddFromImage(My.Resources.docESE24, il24)
            ImagelistFixed.AddFromImage(My.Resources.docCLA24, il24)
            ImagelistFixed.AddFromImage(My.Resources.URLs24, il24)


            ' Integer keys become the node Name in string form; note the key and image index
            ' differ, for example key 2 uses image 1 and key 1 uses image 2.
            tvArchivio.Nodes.Add(
                priCreateNode(0,
                              BaseApp.GetString("Tutti i documenti"), 0))
            tvArchivio.Nodes.Add(
                priCreateNode(2,
                              BaseApp.GetString("Tremcards materia"), 1))
            tvArchivio.Nodes.Add(
                priCreateNode(1,
                              BaseApp.GetString("Tremcards rifiuto"), 2))

            tvArchivio.Nodes.Add(
                priCreateNode(4,
                              BaseApp.GetString("Calcoli esenzione"), 3))

            tvArchivio.Nodes.Add(
                priCreateNode(8,
                              BaseApp.GetString("Classificazioni rifiuto"), 4))

            tvArchivio.Nodes.Add(
                priCreateNode(16,
                              BaseApp.GetString("Cestino"), 5))


            ' Each node's Name names a window command, so a NodeMouseClick handler can tell which
            ' command was clicked.
            tvWinLinks.Nodes.Add(
                priCreateNode("tbrGoBack",
                              BaseApp.GetString("Mostra la finestra precedente"), 6))
            tvWinLinks.Nodes.Add(
                priCreateNode("tbrGoForward",
                              BaseApp.GetString("Mostra la finestra successiva"), 7))
            tvWinLinks.Nodes.Add(
                priCreateNode("tbrWinClose",
                              BaseApp.GetString("Chiudi la finestra corrente"), 8))
            tvWinLinks.Nodes.Add(
                priCreateNode("tbrWinCloseAll",
                              BaseApp.GetString("Chiudi tutte le finestre aperte"), 9))
            tvWinLinks.Nodes.Add(
                priCreateNode("tbrWinVer",
                              BaseApp.GetString("Affianca le finestre verticalmente"), 10))
            tvWinLinks.Nodes.Add(
                priCreateNode("tbrWinOri",
                              BaseApp.GetString("Affianca le finestre orizzontalmente"), 11))
            tvWinLinks.Nodes.Add(
                priCreateNode("tbrWinCascade",
                              BaseApp.GetString("Sovrapponi finestre"), 12))

            ' Keys are help page file names, all shown with image 13; the last two nodes are keyed
            ' by web addresses and use image 19, which exists only in il24.
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_93a.htm",
                              BaseApp.GetString("Trasporto rifiuti pericolosi"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_93b.htm",
                              BaseApp.GetString("Istruzioni di sicurezza"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_93c.htm",
                              BaseApp.GetString("Nomi tecnici di rubriche N.A.S."), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_93d.htm",
                              BaseApp.GetString("Modalità di calcolo esenzione"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_93h.htm",
                              BaseApp.GetString("Divieto di carico in comune"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_Classi.htm",
                              BaseApp.GetString("Classi ADR"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_Kemler.htm",
                              BaseApp.GetString("Codici Kemler"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_Cara.htm",
                              BaseApp.GetString("Caratteristiche di pericolo"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_Classificazione.htm",
                              BaseApp.GetString("Codice di classificazione"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_Disposizioni.htm",
                              BaseApp.GetString("Disposizioni speciali"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_QtaLimitate.htm",
                              BaseApp.GetString("Quantità limitate ed esenti"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("adr6_Normativa_Galleria.htm",
                              BaseApp.GetString("Codice di restrizione in galleria"), 13))
            tvNormativa.Nodes.Add(
                priCreateNode("http://www.unece.org/trans/danger/danger.html",
                              "UNECE Dangerous Goods", 19))
            tvNormativa.Nodes.Add(
                priCreateNode("http://www.unece.org/trans/danger/publi/adr/adr2015/15contentse.html",
                              "UNECE ADR 2017 File", 19))

            'help: rtf boxes
            groupHelp1.Controls.Add(rtfHelp1)
            rtfHelp1.Dock = DockStyle.Fill
            rtfHelp1.ReadOnly = True
            rtfHelp1.BackColor = Color.White

            groupHelp2.Controls.Add(rtfHelp2)
            rtfHelp2.Dock = DockStyle.Fill
            rtfHelp2.ReadOnly = True
            rtfHelp2.BackColor = Color.White

            groupHelp3.Controls.Add(rtfHelp3)
            rtfHelp3.Dock = DockStyle.Fill
            rtfHelp3.ReadOnly = True
            rtfHelp3.BackColor = Color.White

            ' The table is emptied and refilled from the database before the RowChanged and
            ' RowDeleted handlers are attached, so the bulk load does not run an update for each
            ' added row.
            If BaseApp.Current.LocaleDataSet.Tables.Contains("Recenti") Then
                tableRecenti = BaseApp.Current.LocaleDataSet.Tables("Recenti")
                tableRecenti.Clear()
                priLoadRecenti()

                AddHandler tableRecenti.RowChanged, AddressOf tableRecenti_RowChanged
                AddHandler tableRecenti.RowDeleted, AddressOf tableRecenti_RowDeleted
            End If

            ' ParentForm must already be an MDI container with exactly one MdiClient, otherwise
            ' Single throws; the MDI hooks keep Forms and the window list current.
            If Not BaseApp.DesignMode Then
                BaseApp.Current.AddIndication(Me)
                AddHandler Me.ParentForm.MdiChildActivate, AddressOf ParentForm_MdiChildActivate
                ' Mono raises no MdiChildActivate when a child closes: the list is also pruned when a child leaves the MDI area.
                AddHandler Me.ParentForm.Controls.OfType(Of MdiClient).Single().ControlRemoved, AddressOf ParentForm_MdiChildActivate
            End If

            ' The regulation band starts hidden, and the archive band is shown first.
            Me.barHelp.Visible = False
            navMain.ActiveBand = barDB
            boInit = True
        End If
        Return boInit
    End Function


    ''' <summary>
    ''' Sets band order and localized captions; nothing here depends on the database or the parent
    ''' form, which Init handles later.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        Me.navMain.Tag = "!"

        ' Seeds the collapse tracking with the designer state so the first Resize reacts only to a
        ' real change.
        iBeforeWD = MyBase.Width
        boBeforeCollapsed = navMain.Collapsed

        Me.barDB.Order = 0
        Me.barDB.Text = BaseApp.GetString("Archivio e recenti")
        Me.groupArchivio.Caption = BaseApp.GetString("Archivio")
        Me.groupRecenti.Caption = BaseApp.GetString("Recenti")
        Me.groupHelp1.Caption = BaseApp.GetString("Suggerimenti")

        Me.barWin.Order = 1
        Me.barWin.Text = BaseApp.GetString("Gestione finestre")
        Me.groupWinLinks.Caption = BaseApp.GetString("Comandi finestre")
        Me.groupWinList.Caption = BaseApp.GetString("Finestre aperte")
        Me.groupHelp2.Caption = Me.groupHelp1.Caption

        Me.barHelp.Order = 2
        Me.barHelp.Text = BaseApp.GetString("Riferimenti Normativi")
        Me.groupNormativa.Caption = BaseApp.GetString("Normativa ADR")
        Me.groupHelp3.Caption = Me.groupHelp1.Caption

        ' Sorting by the Order values set above places the bands as archive, windows, regulations.
        Me.navMain.Bands.Sort(New Guifreaks.NavigationBar.NaviBandOrderComparer)

        Me.navMain.Tag = String.Empty
    End Sub

#Region "Handlers"

    ''' <summary>
    ''' During the changing event ActiveBand still refers to the old band, so each refresh is passed
    ''' the incoming band explicitly.
    ''' </summary>
    Private Sub navMain_ActiveBandChanging(ByVal sender As Object, ByVal e As Guifreaks.NavigationBar.NaviBandEventArgs) Handles navMain.ActiveBandChanging
        priUpdateRecenti(e.NewActiveBand)
        priUpdateWinList(e.NewActiveBand)
        priResizeGroups(e.NewActiveBand)
    End Sub

    ''' <summary>
    ''' Example: width 220 and the bar collapses, so iBeforeWD becomes 220 and the width 32; on
    ''' expanding the width returns to 220. Updating boBeforeCollapsed makes the Resize caused by
    ''' setting the width, and any later one without a state change, do nothing.
    ''' </summary>
    Private Sub navMain_Resize(sender As Object, e As EventArgs) Handles navMain.Resize

        If navMain.Collapsed <> boBeforeCollapsed Then
            If navMain.Collapsed Then
                iBeforeWD = MyBase.Width
                MyBase.Width = 32
                boBeforeCollapsed = True
                OnExpandedChanged()
            Else
                MyBase.Width = iBeforeWD
                boBeforeCollapsed = False
                OnExpandedChanged()
            End If
        End If

    End Sub

    Private Sub barDB_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles barDB.ClientSizeChanged
        priResizeGroups(Nothing)
    End Sub

    ''' <summary>
    ''' A header click can expand or collapse a group, so the free space of the active band is
    ''' shared out again.
    ''' </summary>
    Private Sub group_HeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        groupArchivio.HeaderMouseClick, groupRecenti.HeaderMouseClick, groupHelp1.HeaderMouseClick, _
        groupWinLinks.HeaderMouseClick, groupWinList.HeaderMouseClick, groupHelp2.HeaderMouseClick, _
        groupNormativa.HeaderMouseClick, groupHelp3.HeaderMouseClick
        priResizeGroups(Nothing)
    End Sub

    Private Sub tvInternal_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles _
        tvArchivio.BeforeSelect, tvRecenti.BeforeSelect, tvWinLinks.BeforeSelect, tvWinList.BeforeSelect, tvNormativa.BeforeSelect
        ' Cancelling every selection makes nodes act like buttons: no node stays highlighted, and
        ' clicking the same node again still raises NodeMouseClick.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Consumers get the inner tree as sender and read the clicked node's Name and Tag from the
    ''' arguments.
    ''' </summary>
    Private Sub tvInternal_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles _
        tvArchivio.NodeMouseClick, tvRecenti.NodeMouseClick, tvWinLinks.NodeMouseClick, tvWinList.NodeMouseClick, tvNormativa.NodeMouseClick
        If Me.Events("NodeMouseClick") IsNot Nothing Then
            RaiseEvent NodeMouseClick(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Moves the active child to the front of Forms, then drops every entry that is no longer an
    ''' MDI child or is disposing. Example: Forms [B, A, C] after C closes leaves tmpList [C], so
    ''' Forms becomes [B, A]. Errors are logged and the window list is rebuilt.
    ''' </summary>
    Private Sub ParentForm_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs)
        Try

            If Me.Forms.Contains(Me.ParentForm.ActiveMdiChild) Then
                Me.Forms.Remove(Me.ParentForm.ActiveMdiChild)
            End If
            Me.Forms.Insert(0, Me.ParentForm.ActiveMdiChild)

            If Me.Forms.Count > 0 Then

                ' Works on a copy so Forms can be changed while the leftover entries are removed.
                Dim tmpList As New List(Of Form)(Me.Forms.Count)
                tmpList.AddRange(Me.Forms)

                For Each frm As Form In Me.ParentForm.MdiChildren
                    If tmpList.Contains(frm) AndAlso Not frm.Disposing Then
                        tmpList.Remove(frm)
                    End If
                Next

                If tmpList.Count > 0 Then
                    For Each frm As Form In tmpList
                        Me.Forms.Remove(frm)
                    Next
                End If

            End If

            priUpdateWinList(Nothing)
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub


    ''' <summary>
    ''' RowChanged also fires for added rows, so new recent documents reach the tree through the
    ''' incremental update.
    ''' </summary>
    Private Sub tableRecenti_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        priUpdateRecenti(Nothing)
    End Sub

    ''' <summary>
    ''' A deleted row cannot be removed incrementally, so the tree is cleared and iLastTick reset to
    ''' 0, making the update rebuild it from all current rows.
    ''' </summary>
    Private Sub tableRecenti_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        tvRecenti.Nodes.Clear()
        iLastTick = 0
        priUpdateRecenti(Nothing)
    End Sub

    Private Sub tableRecenti_TableNewRow(ByVal sender As Object, ByVal e As System.Data.DataTableNewRowEventArgs)
        priUpdateRecenti(Nothing)
    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' Overloads fill in an empty tooltip and no tag.
    ''' </summary>
    Private Function priCreateNode(ByVal sKey As String, ByVal sText As String, ByVal iImageIndex As Integer) As TreeNode
        Return priCreateNode(sKey, sText, iImageIndex, String.Empty, Nothing)
    End Function
    Private Function priCreateNode(ByVal sKey As String, ByVal sText As String, ByVal iImageIndex As Integer, ByVal sToolTipText As String) As TreeNode
        Return priCreateNode(sKey, sText, iImageIndex, sToolTipText, Nothing)
    End Function

    ''' <summary>
    ''' The image index is used for both normal and selected state; Name is set only for a non-empty
    ''' key and is what Nodes.RemoveByKey matches.
    ''' </summary>
    Private Function priCreateNode(ByVal sKey As String, ByVal sText As String, ByVal iImageIndex As Integer, ByVal sToolTipText As String, ByVal objTag As Object) As TreeNode
        Dim tNode As New TreeNode(sText, iImageIndex, iImageIndex)
        If Not String.IsNullOrEmpty(sKey) Then
            tNode.Name = sKey
        End If
        If Not String.IsNullOrEmpty(sToolTipText) Then
            tNode.ToolTipText = sToolTipText
        End If
        If objTag IsNot Nothing Then
            tNode.Tag = objTag
        End If
        Return tNode
    End Function

    ''' <summary>
    ''' Icons are cached in il24 under the form's Name, so forms sharing a Name share the first icon
    ''' rendered. A new icon is drawn at 24 by 24 onto a white background and appended; any failure
    ''' returns 0, the archive image.
    ''' </summary>
    Private Function priImageIndexFromFormIcon(ByVal frm As Form) As Integer
        Dim iImg As Integer = 0
        If il24.Images.ContainsKey(frm.Name) Then
            iImg = il24.Images.IndexOfKey(frm.Name)
        Else
            Try
                Dim bmp As New System.Drawing.Bitmap(24, 24, Imaging.PixelFormat.Format32bppPArgb)
                Dim ico As New Icon(frm.Icon, bmp.Size)

                Dim G As Graphics = Graphics.FromImage(bmp)
                Dim irDest As New Rectangle(0, 0, 24, 24)

                G.FillRectangle(Brushes.White, irDest)
                G.DrawIconUnstretched(ico, irDest)
                G.Dispose()
                ico.Dispose()

                ' The count before adding is the position the appended image takes, and SetKeyName
                ' attaches the form Name there so the next lookup finds it.
                iImg = il24.Images.Count
                ImagelistFixed.AddFromImage(bmp, il24)
                il24.Images.SetKeyName(iImg, frm.Name)
            Catch ex As Exception
                iImg = 0
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try
        End If

        Return iImg

    End Function




    ''' <summary>
    ''' Each band has a fixed-height top group; the space below it goes to the lower groups, and
    ''' only when more than 50 pixels remain. Example: client height 400, archive group 150, so 250
    ''' free; both lower groups expanded get 125 each, and if the help group is collapsed at 25 the
    ''' recent group gets 225. Nothing means the active band.
    ''' </summary>
    Private Sub priResizeGroups(band As Guifreaks.NavigationBar.NaviBand)
        Try
            If band IsNot Nothing Then
                If band Is barDB Then
                    Dim iGroupSpace = barDB.ClientArea.Height - groupArchivio.Height
                    If iGroupSpace > 50 Then
                        If groupRecenti.Expanded Then groupRecenti.Height = CInt(If(groupHelp1.Expanded, iGroupSpace / 2, iGroupSpace - groupHelp1.Height))
                        If groupHelp1.Expanded Then groupHelp1.Height = CInt(If(groupRecenti.Expanded, iGroupSpace / 2, iGroupSpace - groupRecenti.Height))
                    End If
                ElseIf band Is barHelp Then
                    ' The regulation band has a single lower group, which takes all the space left
                    ' under the regulation tree.
                    If groupHelp3.Expanded Then
                        Dim iGroupSpace = barHelp.ClientArea.Height - groupNormativa.Height
                        If iGroupSpace > 50 Then
                            groupHelp3.Height = iGroupSpace
                        End If
                    End If

                ElseIf band Is barWin Then
                    Dim iGroupSpace = barWin.ClientArea.Height - groupWinLinks.Height
                    If iGroupSpace > 50 Then
                        If groupWinList.Expanded Then groupWinList.Height = CInt(If(groupHelp2.Expanded, iGroupSpace / 2, iGroupSpace - groupHelp2.Height))
                        If groupHelp2.Expanded Then groupHelp2.Height = CInt(If(groupWinList.Expanded, iGroupSpace / 2, iGroupSpace - groupWinList.Height))
                    End If
                End If
            ElseIf navMain.ActiveBand IsNot Nothing Then
                priResizeGroups(navMain.ActiveBand)
            End If
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilt from scratch only when the window band is the target, in Forms order; each node has
    ''' key "ShowForm" and carries its Form in Tag for the click handler.
    ''' </summary>
    Private Sub priUpdateWinList(band As Guifreaks.NavigationBar.NaviBand)
        If band Is Nothing Then band = navMain.ActiveBand
        If band Is barWin Then
            tvWinList.Nodes.Clear()
            For Each Frm As Form In Me.Forms
                tvWinList.Nodes.Add(priCreateNode("ShowForm", Frm.Text, priImageIndexFromFormIcon(Frm), String.Empty, Frm))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Incremental: only rows whose Interval is at or after iLastTick are read, or all rows when it
    ''' is 0. A node with the same GUID is removed before insertion, so a document appears once.
    ''' Rows come in descending Interval and each is inserted at the top, so Interval 300, 200, 100
    ''' ends as 100, 200, 300 from the top.
    ''' </summary>
    Private Sub priUpdateRecenti(band As Guifreaks.NavigationBar.NaviBand)
        If band Is Nothing Then band = navMain.ActiveBand
        If band Is barDB AndAlso tableRecenti IsNot Nothing Then
            Dim sSelect = If(iLastTick = 0, String.Empty, String.Format(Globalization.CultureInfo.InvariantCulture, " Interval >= {0} ", iLastTick))
            Dim rows = tableRecenti.Select(sSelect, " Interval DESC ")
            If rows.Length > 0 Then
                ' Moved forward only when rows were found, so an update that finds nothing does
                ' not skip rows added later with an older tick.
                iLastTick = Environment.TickCount
                For Each row In rows

                    ' The type is trimmed and upper-cased before matching; for example " ce$"
                    ' becomes "CE$" and uses image 16, and unknown types fall back to 14. The type
                    ' is also stored as the node Tag.
                    Dim sTipo = row("Tipo").ToString.Trim.ToUpperInvariant
                    Dim iIconIndex As Integer = 14
                    Select Case sTipo
                        Case "ONU", "ONX", "ON$" : iIconIndex = 15
                        Case "CER", "CEX", "CE$" : iIconIndex = 16
                        Case "ESE", "ESX", "ES$" : iIconIndex = 17
                        Case "CLA", "CLX", "CL$" : iIconIndex = 18
                        Case Else : iIconIndex = 14
                    End Select

                    tvRecenti.Nodes.RemoveByKey(row("GUID").ToString)
                    tvRecenti.Nodes.Insert(0, priCreateNode(row("GUID").ToString, row("CI").ToString, iIconIndex, row("CI").ToString, sTipo))
                Next


            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the recent rows of both document tables into tableRecenti, each stamped with the
    ''' current tick as Interval and a localized placeholder when CI is null. Returns False after
    ''' logging on any failure, and rows already added stay in the table.
    ''' </summary>
    Private Function priLoadRecenti() As Boolean
        Dim boResult As Boolean = False
        Try
            Using adp As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter
                Dim tb As New Datasets.adrfuDataSet.docSchedaDataTable
                adp.FillByRecenti(tb)

                For Each r As Datasets.adrfuDataSet.docSchedaRow In tb.Rows
                    Dim row = tableRecenti.NewRow
                    row.Item("GUID") = r.GUID
                    row.Item("Tipo") = r.Stato
                    row.Item("Interval") = Environment.TickCount

                    If Not r.IsCINull() Then
                        row.Item("CI") = r.CI
                    Else
                        row.Item("CI") = BaseApp.GetString("<senzanome>")
                    End If
                    'Ultima modifica
                    If Not r.IsdtCreazioneNull() And Not r.IsdtDocNull Then
                        row.Item("dtLastModified") = If(r.dtCreazione > r.dtDoc, r.dtCreazione, r.dtDoc)
                    Else
                        If Not r.IsdtCreazioneNull() Then row.Item("dtLastModified") = r.dtCreazione
                        If Not r.IsdtDocNull() Then row.Item("dtLastModified") = r.dtDoc
                    End If
                    tableRecenti.Rows.Add(row)
                Next
            End Using

            Using adp As New Datasets.adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                Dim tb As New Datasets.adrfuDataSet.docEsenzioneDataTable
                adp.FillByRecenti(tb)

                For Each r As Datasets.adrfuDataSet.docEsenzioneRow In tb.Rows
                    Dim row = tableRecenti.NewRow
                    row.Item("GUID") = r.GUID
                    row.Item("Tipo") = r.Stato
                    row.Item("Interval") = Environment.TickCount

                    If Not r.IsCINull() Then
                        row.Item("CI") = r.CI
                    Else
                        row.Item("CI") = BaseApp.GetString("<senzanome>")
                    End If
                    'Ultima modifica
                    If Not r.IsdtCreazioneNull() And Not r.IsdtDocNull Then
                        row.Item("dtLastModified") = If(r.dtCreazione > r.dtDoc, r.dtCreazione, r.dtDoc)
                    Else
                        If Not r.IsdtCreazioneNull() Then row.Item("dtLastModified") = r.dtCreazione
                        If Not r.IsdtDocNull() Then row.Item("dtLastModified") = r.dtDoc
                    End If
                    tableRecenti.Rows.Add(row)
                Next
            End Using

            boResult = True
        Catch ex As Exception
            boResult = False
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
        Return boResult
    End Function


#End Region

End Class
End Namespace
