' Partial main MDI window logic covering the home panel, the navigation tree, the clock, the
' auto-update status bar and the licence "buy" button. Home panel and tree clicks are turned into
' calls that open records, calculations, searches, archives or help. Update progress reaches the
' status bar by two routes: updater events marshalled through ThreadSafeCalls by method name, and
' the timUpd polling timer. The boUpdStopped flag is shared between RefreshAutoUpdateState and
' timUpd_Tick so that the installing state ends polling. Licence key status picks the buy button's
' visibility and a generated days-left picture.
Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.Framework.AutoUpdater.Core
Imports Jallavik.Framework.Nduja
Imports Jallavik.ADR.UI
Imports Jallavik.Framework.UI.EasyRender

Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form
    Implements Jallavik.Framework.App.IAppWinIndication

    Private iChildFormNumber As Integer = 0
    ''' <summary>
    ''' True until the home form first raises eCiSonoRecenti; it is then cleared for good, so only
    ''' that first request is told to sync.
    ''' </summary>
    Private boSyncHome As Boolean = True
    ''' <summary>
    ''' Set by RefreshAutoUpdateState when installing begins, and read by timUpd_Tick to decide
    ''' whether the timer is switched back on.
    ''' </summary>
    Private boUpdStopped As Boolean = False

    Public Sub New()
        InitializeComponent()

        ' Runs after InitializeComponent because it works on the control tree that
        ' InitializeComponent has just built.
        Jallavik.Framework.App.BaseApp.FixDefaultFont(Me.Controls)

        Me.barMain.Visible = My.Settings.MostraBarMain
        Me.barStatus.Visible = My.Settings.MostraBarStatus

        ' The navigation bar takes the renderer's layout only when a theme manager exists and is
        ' enabled and the global renderer really is an EasyRender; otherwise the designer layout
        ' stays.
        If (Not BaseApp.Current.ThemeMan Is Nothing) AndAlso BaseApp.Current.ThemeMan.Enabled AndAlso TypeOf ToolStripManager.Renderer Is EasyRender Then
            Me.Navibar.LayoutStyle = CType(ToolStripManager.Renderer, EasyRender).NaviBarLayout
        End If


        ' Registers this form with the application as an indication target, which is how
        ' IndicateControlsText at the end of this class receives status text.
        Jallavik.Framework.App.BaseApp.Current.AddIndication(Me)

        ' The search options item uses a symbol font at a fixed 42 pixel width, and the search-all
        ' item then copies the menu bar's font back so it does not inherit that look.
        Me.mnuSearchOptions.Font = (New System.Drawing.Font("Marlett", 11.25!, System.Drawing.FontStyle.Regular))
        Me.mnuSearchOptions.Width = 42
        Me.mnuSearchAll.Font = Me.barMenu.Font
    End Sub

#Region "Home"
    ''' <summary>
    ''' Each home command comes from either a picture or a label, so both control names map to the
    ''' same action; names not listed are ignored.
    ''' </summary>
    Private Sub f_frmMyHome_eComandoHome(ByVal sNomeComando As String) Handles f_frmMyHome.eComandoHome

        Select Case sNomeComando
            Case "picNewCER", "labNewCER"
                NewRifiuto()
            Case "picNewONU", "labNewONU"
                NewMateria()

            Case "picReportONU", "labReportONU"
                NewReportMateria()

            Case "picNewESE", "labNewESE"
                NewCalcolo()

            Case "picArchivioCER", "labArchivioCER"
                ' The four archive commands differ only in the filter mode, and each is scoped to
                ' the company GUID stored in settings.
                Me.ManageDocuments(enFilterMode.CER, String.Empty, My.Settings.AziendaCorrenteGUID, String.Empty)

            Case "picArchivioONU", "labArchivioONU"
                Me.ManageDocuments(enFilterMode.ON, String.Empty, My.Settings.AziendaCorrenteGUID, String.Empty)

            Case "picArchivioCLA", "labArchivioCLA"
                Me.ManageDocuments(enFilterMode.CL, String.Empty, My.Settings.AziendaCorrenteGUID, String.Empty)

            Case "picArchivioESE", "labArchivioESE"
                Me.ManageDocuments(enFilterMode.ES, String.Empty, My.Settings.AziendaCorrenteGUID, String.Empty)

            Case "picInfoNor", "labInfoNor"
                Help.ShowHelp(Me, BaseApp.HelpFile, "adr6_Normativa.htm")

            Case "picInfoEti", "labInfoEti"
                OpenETI()

            Case "picRubrica", "labRubrica"
                OpenRubrica()

            Case "picInfoRSS", "labInfoRSS"
                OpenRSS(String.Empty)

        End Select
    End Sub

    Private Sub f_frmMyHome_eCiSonoRecenti(ByRef boSync As Boolean) Handles f_frmMyHome.eCiSonoRecenti
        ' First call: boSync is forced to True. Later calls leave the caller's value untouched,
        ' because boSyncHome is already False.
        If boSyncHome Then
            boSync = True
        End If
        boSyncHome = False
    End Sub

    Private Sub f_frmMyHome_eApriRecente(ByVal sTipoDOC As String, ByVal gGUID As System.Guid) Handles f_frmMyHome.eApriRecente
        ' The type is the document's Stato: calculations (ES..) open as a calculation, sheets as a record.
        If Not sTipoDOC.StartsWith("ES") Then
            ' Any type not starting with "ES", including an empty string, opens as a record sheet.
            OpenScheda(gGUID)
        Else
            OpenCalcolo(gGUID)
        End If
    End Sub

#End Region

    Private Sub timTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTime.Tick
        ' Uses the current culture's default date and time format, refreshed at the timer's
        ' interval.
        Me.labTime.Text = Now.ToString
    End Sub

    Private Sub labDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labDemo.Click
        BaseApp.OpenURL(BaseApp.GetString("http://www.jallavik.com/it"))
    End Sub

    Private Sub Navibar_ExpandedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Navibar.ExpandedChanged
        ' Bottom and Right anchoring is dropped while the archive panel width is matched to the
        ' bar, then restored; the splitter is usable only while the bar is expanded.
        Me.Navibar.Anchor = AnchorStyles.Left Or AnchorStyles.Top
        panArchivio.Width = Navibar.Width
        spiMain.Enabled = Not (Navibar.Collapsed)
        Me.Navibar.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
    End Sub

    Private Sub NaviBar_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Navibar.NodeMouseClick
        Dim sGUID As String

        ' The node Name carries the meaning. A number is a filter mode, a 36-character GUID text
        ' is a document, and anything else is a command, a URL or a help topic.
        If e.Node Is Nothing Then Exit Sub
        sGUID = e.Node.Name.Trim()
        If IsNumeric(sGUID) Then
            Dim enFilter As enFilterMode
            ' The Byte conversion throws for numeric names outside 0 to 255, such as "300" or
            ' "-1". For example, a name of "2" becomes enFilterMode value 2, and the current
            ' search box text is passed as the search.
            enFilter = CType(CType(sGUID, Byte), enFilterMode)
            Me.ManageDocuments(enFilter, Me.txtSearch.Text)
        Else
            ' Guid.Empty.ToString has 36 characters with a hyphen at index 8, so this check
            ' accepts the hyphenated GUID form before New Guid parses it.
            If sGUID.Length = Guid.Empty.ToString.Length AndAlso sGUID.Chars(8) = "-"c Then
                ' Guid, apro il nodo per il codice
                Dim gGUID As Guid = New Guid(sGUID)
                ' A missing Tag becomes "ZZZ", which matches no case below, so that node opens
                ' nothing.
                Dim sCodice As String = If(e.Node.Tag Is Nothing, "ZZZ", e.Node.Tag.ToString().Trim().ToUpperInvariant())
                Select Case sCodice
                    ' The tag's first two letters pick the opener: ON and CE open the record
                    ' sheet, ES opens a calculation and CL opens a search. Each prefix accepts the
                    ' third letter of the plain code, "X" or "$".
                    Case "ONU",
                              "ONX",
                              "ON$"
                        OpenScheda(gGUID)
                    Case "CER",
                              "CEX",
                              "CE$"
                        OpenScheda(gGUID)
                    Case "ESE",
                              "ESX",
                              "ES$"
                        OpenCalcolo(gGUID)
                    Case "CLA",
                              "CLX",
                              "CL$"
                        OpenRicerca(gGUID)
                End Select
            Else
                ' Altrimenti un nodo filtro
                Select Case sGUID
                    Case "tbrGoBack"
                        mnuViewGoBack_Click(sender, e)
                    Case "tbrGoForward"
                        mnuViewGoForward_Click(sender, e)
                    Case "tbrWinClose"
                        mnuWinClose_Click(sender, e)
                    Case "tbrWinCloseAll"
                        mnuWinCloseAll_Click(sender, e)
                    Case "tbrWinVer"
                        Me.mnuWinVer_Click(sender, e)
                    Case "tbrWinOri"
                        Me.mnuWinOri_Click(sender, e)
                    Case "tbrWinCascade"
                        Me.mnuWinCascade_Click(sender, e)
                    Case "ShowForm"
                        ' "ShowForm" nodes keep the child window itself in Tag; a Tag of any other
                        ' type does nothing.
                        If (Not e.Node.Tag Is Nothing) AndAlso (TypeOf e.Node.Tag Is Form) Then
                            Dim f As Form = CType(e.Node.Tag, Form)
                            f.Activate()
                        End If
                    Case Else
                        ' A name beginning with "http" is opened as a web address; every other
                        ' unknown name is treated as a help topic.
                        If sGUID.StartsWith("http") Then
                            BaseApp.OpenURL(sGUID)
                        Else
                            mnuHelpTopic_Click(sender, e)
                        End If

                End Select
            End If

        End If
    End Sub

    Private Sub frmChild_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
            Handles f_frmChildMioArchivio.FormClosed, f_frmMyHome.FormClosed, f_frmRSS.FormClosed, f_frmETI.FormClosed, f_frmAZI.FormClosed
        sender = Nothing
    End Sub

    Public Sub RefreshAutoUpdateState(ByVal updater As absAutoupdater)
        If Not updater Is Nothing Then
            Try
                ' Only when updates exist is the progress shown. For example, a Progress of 42.6
                ' displays "43%" and sets the bar to 43.
                If updater.UpdatesAvailable Then

                    Me.panProText.Text = String.Format("{0:0}%", updater.Progress)

                    panProBar.Value = CInt(updater.Progress)
                    Select Case updater.State
                        ' Installing ends polling: the timer is switched off and boUpdStopped
                        ' tells timUpd_Tick not to turn it back on.
                        Case enDownloaderState.Installing
                            Me.panProText.Image = updater.StateImage(16)
                            Me.timUpd.Enabled = False
                            boUpdStopped = True

                        Case enDownloaderState.Restarting
                            Me.panProText.Image = updater.StateImage(16)

                        Case enDownloaderState.Generating,
                             enDownloaderState.Connecting,
                             enDownloaderState.Downloading,
                             enDownloaderState.Verifying
                            Me.panProText.Image = updater.StateImage(16)

                        Case enDownloaderState.Initialized
                            Me.panProText.Image = updater.StateImage(16)

                        Case enDownloaderState.Ready
                            Me.panProText.Image = updater.StateImage(16)

                        Case Else
                            Me.panProText.Image = updater.StateImage(16)
                    End Select
                    panProBar.Visible = True
                    panProText.Visible = True
                Else
                    panProBar.Visible = False
                    panProText.Visible = False
                End If
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try
        End If
    End Sub

    Public Sub RefreshUpdatesAvailable(ByVal updater As absAutoupdater)
        If Not updater Is Nothing Then
            Try
                Dim visible As Boolean = updater.UpdatesAvailable

                panProBar.Visible = visible
                panProText.Visible = visible

                ' When updates appear, polling starts at a 500 ms interval (0.5 * 1000). When none
                ' remain, polling stops and the panels are hidden.
                If visible Then
                    timUpd.Interval = CInt(0.5 * 1000)
                    Me.timUpd.Enabled = visible
                Else
                    Me.timUpd.Enabled = visible
                End If
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try
        End If
    End Sub

    Private Sub timUpd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUpd.Tick
        ' The timer is paused while one refresh runs and is switched back on afterwards,
        ' unless the refresh stopped polling.
        timUpd.Enabled = False
        boUpdStopped = False
        If (Not BaseApp.Current.TasteSpicy Is Nothing) Then
            If (Not BaseApp.Current.TasteSpicy.AutoUpdater Is Nothing) Then
                RefreshAutoUpdateState(BaseApp.Current.TasteSpicy.AutoUpdater)
            End If
        End If
        If Not boUpdStopped Then timUpd.Enabled = True
    End Sub

    Private Sub AutoUpdater_StateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            If TypeOf sender Is absAutoupdater Then
                Dim upd As absAutoupdater = CType(sender, absAutoupdater)
                ' The call goes through ThreadSafeCalls by method name, so the string must keep
                ' matching the public RefreshAutoUpdateState, and the method must stay Public.
                BaseApp.Current.ThreadSafeCalls.InvokeSafeMethod2(True, Me, Me, "RefreshAutoUpdateState", New Object() {upd})
            End If
        End If
    End Sub

    Private Sub AutoUpdater_UpdatesAvailableChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not sender Is Nothing Then
            If TypeOf sender Is absAutoupdater Then
                Dim upd As absAutoupdater = CType(sender, absAutoupdater)
                ' Same name-based marshalling as above; renaming RefreshUpdatesAvailable would
                ' silently break this route.
                BaseApp.Current.ThreadSafeCalls.InvokeSafeMethod2(True, Me, Me, "RefreshUpdatesAvailable", New Object() {upd})
            End If
        End If
    End Sub

    Private Sub panPro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panProText.Click, panProText.DoubleClick,
        panProBar.Click, panProBar.DoubleClick
        ' Clicking the progress panels toggles the application's main form. A hidden form is shown
        ' owned by this window and a visible one is hidden, and this happens only when an updater
        ' exists.
        If (Not BaseApp.Current.TasteSpicy Is Nothing) Then
            If (Not BaseApp.Current.TasteSpicy.AutoUpdater Is Nothing) Then
                If (Not BaseApp.Current.MainForm.Visible) Then
                    BaseApp.Current.MainForm.Show(Me)
                Else
                    BaseApp.Current.MainForm.Hide()
                End If
            End If
        End If
    End Sub

    Private Sub priMustCloseCall(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Cancel is cleared before closing so the caller's pending operation goes ahead while this
        ' window closes.
        e.Cancel = False
        Me.Close()
    End Sub


    Private Sub TasteSpicy_RegisterNewProductWasabi(ByVal sender As Wasabi.clWasabiGUI, ByVal e As Wasabi.RegisterNewProductWasabiCancelEventArgs)
        ' The product code from the event is applied to the sender before activation is checked; a
        ' failed check cancels the registration.
        sender.CodiceProdotto = e.ProductCode
        e.Cancel = Not sender.CheckActivation()
    End Sub

    Private Sub TasteNduja_CheckOnlineNdujaKeyStatusCompleted(ByVal sender As Object, ByVal e As Framework.EventArgs(Of enNdujaKeyStatus))
        Dim cTasteNduja As clNdujaGUI

        cTasteNduja = CType(sender, clNdujaGUI)
        ' The sender must be a clNdujaGUI, or the CType throws before the buy button is refreshed.
        priRefreshBuyButton(cTasteNduja)
    End Sub

    Private Function priGenerateLeftDaysPicture(ByVal iLeftDays As Integer) As Image
        Dim img As Image = Nothing

        Try
            ' A negative count returns Nothing, so the caller's button loses its picture.
            If iLeftDays >= 0 Then

                img = New Bitmap(32, 32, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

                Using g As Graphics = Graphics.FromImage(img)

                    Dim backColor1 As Color

                    ' The background is the buy button's colour at half alpha (128 of 255), on a
                    ' 32x32 ARGB bitmap so the transparency is kept.
                    backColor1 = Color.FromArgb(128, buBuy.BackColor)

                    Dim border As Color
                    Dim foreColor As Color

                    border = Color.Black
                    ' More than seven days is drawn black; seven or fewer is drawn red.
                    foreColor = If(iLeftDays > 7, Color.Black, Color.Red)


                    g.Clear(border)

                    g.Clear(backColor1)

                    ' A 31x31 rectangle keeps the one-pixel border inside the 32-pixel bitmap,
                    ' because DrawRectangle also paints the right and bottom edges.
                    Dim rect As New Rectangle(0, 0, 31, 31)

                    Using pen As New Pen(foreColor, 1)
                        g.DrawRectangle(pen, rect)
                    End Using

                    Dim fontSize As Integer = 6
                    ' The font shrinks as digits grow: 5 days gives "-5" at 12 pt, 45 gives "-45"
                    ' at 8 pt, and 120 gives "-120" at 6 pt.
                    If iLeftDays < 10 Then
                        fontSize = 12
                    ElseIf iLeftDays < 100 Then
                        fontSize = 8
                    End If

                    Using font As New Font(buBuy.Font.FontFamily, fontSize)
                        Using sf As New StringFormat()
                            sf.Alignment = StringAlignment.Center
                            sf.LineAlignment = StringAlignment.Center
                            sf.Trimming = StringTrimming.EllipsisWord
                            sf.FormatFlags = StringFormatFlags.LineLimit
                            g.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
                            Using textBrush As SolidBrush = New SolidBrush(foreColor)
                                g.DrawString("-" & iLeftDays.ToString, font, textBrush, rect, sf)
                            End Using
                        End Using
                    End Using

                End Using
            End If
        Catch ex As Exception
            ' On any drawing error the result is Nothing and the error is logged, so the button
            ' simply shows no picture.
            img = Nothing
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        Return img
    End Function

    Private Sub priRefreshUpdateMenu()
        Dim state As Object
        Dim sReason As String

        ' OrElse stops at a blocked service, so TasteSpicy is read only when the service is not blocked.
        ' Without an updater or with a blocked service, every update item is disabled and the
        ' reason replaces the check item's text.
        If BaseApp.Current.AutoUpdateServiceBlocked OrElse BaseApp.Current.TasteSpicy.AutoUpdater Is Nothing Then
            sReason = BaseApp.Current.AutoUpdateServiceBlockedReason
            mnuCheckUpdate.Enabled = False
            mnuCheckUpdate.Text = If(String.IsNullOrEmpty(sReason), BaseApp.GetString("Se hai attivato da poco, riavvia il software per abilitare gli aggiornamenti"), sReason)
            mnuFolderUpdate.Enabled = False
            mnuDelUpdate.Enabled = False
            mnuDisableUpdate.Enabled = False
        Else
            ' The service's enabled flag drives the check, folder and delete items, and the
            ' disable item is shown checked exactly when the service is off.
            state = BaseApp.Current.AutoUpdateServiceEnabled

            mnuCheckUpdate.Enabled = state
            mnuCheckUpdate.Text = BaseApp.GetString("Scarica o installa aggiornamenti...")
            mnuFolderUpdate.Enabled = state
            mnuDelUpdate.Enabled = state

            If (state = False) Then
                mnuDisableUpdate.CheckState = CheckState.Checked
            Else
                mnuDisableUpdate.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub priRefreshBuyButton(ByRef cTasteNduja As clNdujaGUI)
        Try
            ' Free, unknown, server-machine, unsaved or failed-code keys keep the button visible
            ' but without a days picture.
            Select Case cTasteNduja.WasabiKeyStatus
                Case enWasabiKeyStatus.Free,
                        enWasabiKeyStatus.UnKnown,
                        enWasabiKeyStatus.ServerMachineKey,
                        enWasabiKeyStatus.NotSavedProductKey,
                        enWasabiKeyStatus.ErrorToGenerateCode

                    ' Free, non mostro pulsante
                    buBuy.Image = Nothing
                    buBuy.Visible = True


                Case Else
                    ' Demo, attivato o renewed

                    If cTasteNduja.IsDemo Then
                        ' Demo
                        Dim iLeftDate As Integer
                        ' A demo key always shows the button, with a picture of the days left in
                        ' the demo period.
                        iLeftDate = cTasteNduja.LeftDays("{DEMO}")

                        buBuy.Image = priGenerateLeftDaysPicture(iLeftDate)
                        buBuy.Visible = True
                    Else

                        ' Attivato o renewed
                        Dim rwNduja As DataRow
                        Dim iLeftDate As Integer

                        rwNduja = cTasteNduja.Nduja.LicenceRow
                        iLeftDate = cTasteNduja.LeftDays("{RENEW}")

                        ' Once the renewal period is used up, the picture is kept only while grace
                        ' days remain; otherwise the button stays visible without a picture.
                        If iLeftDate <= 0 Then
                            Dim iLeftDateGrace As Integer

                            iLeftDateGrace = cTasteNduja.LeftDays("{GRACE}")
                            ' In scadenza
                            If iLeftDateGrace > 0 Then
                                buBuy.Image = priGenerateLeftDaysPicture(iLeftDate)
                            Else
                                buBuy.Image = Nothing
                            End If
                            buBuy.Visible = True

                        ElseIf iLeftDate < 61 Then
                            ' In scadenza
                            Dim sRet As String = String.Empty

                            If (Not rwNduja Is Nothing) Then
                                sRet = If(rwNduja.IsNull("ULTIMO_GET_STATUS_001"), String.Empty, rwNduja.Item("ULTIMO_GET_STATUS_001").ToString())
                            End If
                            If (sRet <> """OK_RENEWED""") Then
                                ' Non aggiornato di recente
                                buBuy.Image = priGenerateLeftDaysPicture(iLeftDate)
                                buBuy.Visible = True
                            Else
                                ' Aggiornato quindi non mostro bottone di rinnovo
                                buBuy.Image = Nothing
                                buBuy.Visible = False
                            End If
                        Else
                            ' Ancora molto tempo, non mostro pulsante
                            buBuy.Image = Nothing
                            buBuy.Visible = False
                        End If
                    End If
            End Select
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

    End Sub

#Region "IAppWinIndication Members"

    Public WriteOnly Property IndicateControlsText(sKey As String) As String Implements Jallavik.Framework.App.IAppWinIndication.IndicateControlsText
        Set(value As String)
            ' Text is accepted only for the key "bar" (any case) or an empty key. Because Or
            ' evaluates both sides, a Nothing key throws at ToLower.
            If (sKey.ToLower = "bar" Or sKey = String.Empty) Then
                Me.labInfo.Text = value
            End If
        End Set
    End Property

#End Region

End Class
