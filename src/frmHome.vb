' Shows a home window that fades in, offers a grid of picture-box commands and a list of recently
' used documents, and fades out before closing. Clicking a picture or double-clicking a recent
' document raises an event for the hosting code and then starts the fade-out, leaving the meaning
' of the command or document to the host. Each time the window is activated, it asks the host
' through a ByRef event whether recents should be reloaded, and if so Sync reads recent rows from
' two table adapters into the list. A timer started in the constructor drives opacity both ways,
' sharing its step field with CloseForm, which reverses the step's sign to begin closing.
Imports System.ComponentModel
Imports Jallavik.Framework
Imports Jallavik.Framework.UI.Narbware
Imports Jallavik.Framework.UI.Html
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Win

Public Class frmHome

#Region "Variables"

    Private pnl As UI.ucTransPanel = Nothing
    Private tTip As HtmlToolTip = Nothing
    ''' <summary>
    ''' Opacity step added on every timer tick; positive means fading in, and CloseForm makes it
    ''' negative to fade out. At 0.05 per 50 ms tick, a full fade-in takes about 20 ticks, roughly
    ''' one second.
    ''' </summary>
    Private dblOpacityIncrement As Double = 0.05
    ''' <summary>
    ''' Size of the fade-out step; from full opacity it reaches zero in about 13 ticks, roughly 650
    ''' ms.
    ''' </summary>
    Private dblOpacityDecrement As Double = 0.08
    Private Const TIMER_INTERVAL As Integer = 50
    ''' <summary>
    ''' Read once at construction; in a remote session the form skips the fade-in and starts fully
    ''' opaque.
    ''' </summary>
    Private boTerminalServerSession As Boolean = SystemInformation.TerminalServerSession
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised with the clicked PictureBox's Name, so renaming a picture control changes the command
    ''' string handlers receive.
    ''' </summary>
    Public Event eComandoHome(ByVal sNomeComando As String)
    ''' <summary>
    ''' The first argument carries the document's Tipo, which Sync fills from the row's Stato
    ''' column.
    ''' </summary>
    Public Event eApriRecente(ByVal sTipoDOC As String, ByVal gGUID As Guid)
    ''' <summary>
    ''' Handlers set the ByRef flag to True to ask the form to reload its recent list.
    ''' </summary>
    Public Event eCiSonoRecenti(ByRef boSync As Boolean)
#End Region

#Region "Structures"
    ''' <summary>
    ''' Read-only row object built by Sync and shown in lisRecenti; the values are fixed at
    ''' construction.
    ''' </summary>
    Public Class clRecentDocument
        Public ReadOnly Property GUID As Guid
            Get
                Return gGUID
            End Get
        End Property
        Private gGUID As Guid
        Public ReadOnly Property CI As String
            Get
                Return sCI
            End Get
        End Property
        Private sCI As String
        Public ReadOnly Property LastModified As Date
            Get
                Return dtLastModified
            End Get
        End Property
        Private dtLastModified As Date
        Public ReadOnly Property Tipo As String
            Get
                Return sTipo
            End Get
        End Property
        Private sTipo As String
        Public Sub New(ByVal gNewGUID As Guid,
                       ByVal sNewCI As String,
                       ByVal dtNewLastModified As Date,
                       ByVal sNewTipo As String)
            Me.gGUID = gNewGUID
            Me.sCI = sNewCI
            Me.dtLastModified = dtNewLastModified
            Me.sTipo = sNewTipo
        End Sub
    End Class

#End Region

#Region "Properties"
    ''' <summary>
    ''' Returns Nothing when no row is selected; the cast holds because Sync only puts
    ''' clRecentDocument objects into the list.
    ''' </summary>
    Public ReadOnly Property SelectedDocument As clRecentDocument
        Get
            If lisRecenti.SelectedObject IsNot Nothing Then
                Return DirectCast(lisRecenti.SelectedObject, clRecentDocument)
            Else
                Return Nothing
            End If
        End Get
    End Property
#End Region

#Region "Sync"

    Private Function Sync() As Boolean
        ' 20 is only the starting capacity; the list grows as needed.
        Dim lisRecente As New List(Of clRecentDocument)(20)
        Try
            Dim dtEse As New Datasets.adrfuDataSet.docEsenzioneDataTable
            Dim dtSch As New Datasets.adrfuDataSet.docSchedaDataTable
            Using taSch As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter
                ' Both tables are filled before anything is built, so if either fill throws,
                ' SetObjects is skipped and the list keeps its previous contents.
                taSch.FillByRecenti(dtSch)
            End Using
            Using taEse As New Datasets.adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                taEse.FillByRecenti(dtEse)
            End Using

            'Schede
            For Each oDoc As Datasets.adrfuDataSet.docSchedaRow In dtSch.Rows
                ' A missing CI shows a localised placeholder, and a missing document date falls
                ' back to the creation date.
                Dim oNewDoc As New clRecentDocument(oDoc.GUID,
                                                    If(oDoc.IsCINull,
                                                       BaseApp.GetString("<senzanome>"),
                                                       oDoc.CI),
                                                    If(oDoc.IsdtDocNull,
                                                       oDoc.dtCreazione,
                                                       oDoc.dtDoc),
                                                    oDoc.Stato)
                lisRecente.Add(oNewDoc)
            Next

            'Esenzioni
            For Each oDoc As Datasets.adrfuDataSet.docEsenzioneRow In dtEse.Rows
                Dim oNewDoc As New clRecentDocument(oDoc.GUID,
                                                    If(oDoc.IsCINull,
                                                       BaseApp.GetString("<senzanome>"),
                                                       oDoc.CI),
                                                    If(oDoc.IsdtDocNull,
                                                       oDoc.dtCreazione,
                                                       oDoc.dtDoc),
                                                    oDoc.Stato)
                lisRecente.Add(oNewDoc)
            Next

            ' Scheda rows come before esenzione rows in the list handed to the control.
            lisRecenti.SetObjects(lisRecente)
        Catch ex As Exception
            ' Errors are only logged; the form stays open with whatever the list already held.
            App.BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Function

#End Region

#Region "Behaviours"
    Public Sub CloseForm()
        CloseForm(False)
    End Sub
    Public Sub CloseForm(ByVal boBrutally As Boolean)
        Try
            If Me IsNot Nothing AndAlso Not Me.IsDisposed Then
                If Not boBrutally Then
                    ' Negating the fade-out step makes the timer lower opacity each tick until it
                    ' reaches zero and closes the form.
                    dblOpacityIncrement = dblOpacityDecrement * -1
                Else
                    ' Brutal closing skips the fade and closes at once.
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            App.BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    Private Sub pic_MouseEnter(sender As Object, e As EventArgs) Handles picNewCER.MouseEnter, picNewONU.MouseEnter, picNewESE.MouseEnter, picArchivioCER.MouseEnter, picArchivioONU.MouseEnter, picArchivioESE.MouseEnter, picArchivioCLA.MouseEnter, picRubrica.MouseEnter, picReportONU.MouseEnter, picInfoRSS.MouseEnter, picInfoEti.MouseEnter, picInfoNor.MouseEnter
        Dim pic As PictureBox = DirectCast(sender, PictureBox)
        Dim paragrafo = "<img src=""property:Jallavik.ADR.Bridge.Info"" /><b> " & BaseApp.GetString("Informazione") & "</b><p>{0}</p>"
        Dim message As String = BaseApp.GetString("Nessuna informazione trovata per") & " " & pic.Name

        ' Hover feedback draws a centred highlight image behind the picture; MouseLeave removes
        ' it.
        pic.BackgroundImageLayout = ImageLayout.Center
        pic.BackgroundImage = My.Resources.homeSelect128x80
    End Sub

    Private Sub pic_MouseLeave(sender As Object, e As EventArgs) Handles picNewCER.MouseLeave, picNewONU.MouseLeave, picNewESE.MouseLeave, picArchivioCER.MouseLeave, picArchivioONU.MouseLeave, picArchivioESE.MouseLeave, picArchivioCLA.MouseLeave, picRubrica.MouseLeave, picReportONU.MouseLeave, picInfoRSS.MouseLeave, picInfoEti.MouseLeave, picInfoNor.MouseLeave
        Dim pic As PictureBox = DirectCast(sender, PictureBox)

        pic.BackgroundImage = Nothing
    End Sub

    Private Sub pic_Click(sender As Object, e As EventArgs) Handles picNewCER.Click, picNewONU.Click, picNewESE.Click, picArchivioCER.Click, picArchivioONU.Click, picArchivioESE.Click, picArchivioCLA.Click, picRubrica.Click, picReportONU.Click, picInfoRSS.Click, picInfoEti.Click, picInfoNor.Click
        Dim pic As PictureBox = DirectCast(sender, PictureBox)

        RaiseEvent eComandoHome(pic.Name.ToString)

        ' Fades the form out after the host has handled the command.
        CloseForm()
    End Sub
#End Region

#Region "Home events"
    Private Sub frmHome_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            Dim boSync As Boolean = False
            ' Runs on every activation, not only the first, so handlers decide each time whether a
            ' reload is needed.
            RaiseEvent eCiSonoRecenti(boSync)
            If boSync Then Sync()
        Catch ex As Exception
            App.BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    Private Sub frmHome_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Persists application settings whenever the home form closes, whether it faded out or was
        ' closed brutally.
        My.Settings.Save()
    End Sub

#End Region

#Region "OLV Events"
    ''' <summary>
    ''' Returns the "docONU" key registered in il32 by the constructor, the same for every row
    ''' whatever its Tipo.
    ''' </summary>
    Private Function priDocumentImageGetter(ByVal rowObject As Object) As Object
        Dim oRec As clRecentDocument = DirectCast(rowObject, clRecentDocument)  'Requires OBJECT instead of Generic to allow header filtering
        Return "docONU"
    End Function

    Private Sub lisRecenti_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lisRecenti.ItemSelectionChanged

    End Sub

    Private Sub lisRecenti_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lisRecenti.MouseDoubleClick
        If SelectedDocument IsNot Nothing Then
            ' Passes type and GUID before CloseForm starts the fade, so the host opens the
            ' document while the form is still visible.
            RaiseEvent eApriRecente(SelectedDocument.Tipo, SelectedDocument.GUID)
            CloseForm()
        End If
    End Sub
#End Region

#Region "Opacity"
    Private Sub timUPD_Tick(sender As Object, e As EventArgs) Handles timUPD.Tick
        Try
            ' While fading in, opacity stops rising once it reaches 1 and the timer keeps ticking
            ' without effect.
            If dblOpacityIncrement > 0 Then
                If Me.Opacity < 1 Then Me.Opacity += dblOpacityIncrement
            ElseIf Me.Opacity > 0 Then
                Me.Opacity += dblOpacityIncrement
            Else
                Me.Close()
            End If
        Catch ex As Exception
            App.BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

#End Region

#Region "Constructor"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BaseApp.FixDefaultFont(Me.Controls)
        ' The theme manager may be absent, in which case the default style is kept.
        If BaseApp.Current.ThemeMan IsNot Nothing Then
            BaseApp.Current.ThemeMan.ApplyApplicationStyle(Me)
        End If

        ' Only English swaps the header image; other localisations keep the designer image.
        If BaseApp.Localisation = "en" Then
            Me.picIco.Image = My.Resources.homeHeaderEN
        End If

        'Add production info
        Me.Text &= " - " & BaseApp.Current.WindowsTitle

        'Setup tooltip
        tTip = New HtmlToolTip
        ' Owner drawing is enabled so the tooltip renders its HTML content at the set width.
        tTip.OwnerDraw = True
        tTip.TableClass = "htmltooltipbackgroundnoradius"
        tTip.Tag = String.Empty
        tTip.Width = 400

        'Setup image list
        ImagelistFixed.AddFromImage(My.Resources.docONU32, il32)
        ' Keys are assigned by position, so each SetKeyName must follow the AddFromImage call it
        ' labels; reordering the adds mislabels the images.
        il32.Images.SetKeyName(0, "docONU")
        ImagelistFixed.AddFromImage(My.Resources.docCER32, il32)
        il32.Images.SetKeyName(1, "docCER")
        ImagelistFixed.AddFromImage(My.Resources.docESE32, il32)
        il32.Images.SetKeyName(2, "docESE")

        ' Owner drawing on the list is set before the image getter is attached, so rows can draw
        ' the image named by priDocumentImageGetter.
        lisRecenti.OwnerDraw = True
        colCI.ImageGetter = AddressOf priDocumentImageGetter

        ' Starting at zero opacity lets the timer fade the form in; in a remote session it is left
        ' fully opaque.
        If Not boTerminalServerSession Then Me.Opacity = 0
        timUPD.Interval = TIMER_INTERVAL
        ' Started last, after the opacity is set, so the first tick sees the starting value.
        timUPD.Start()
    End Sub

#End Region

End Class
