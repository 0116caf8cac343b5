' Connects the main MDI window's menus, toolbar buttons and search box to the application's
' actions. These cover creating and opening documents, saving the open editors, toggling bars and
' themes, switching language, cycling through child windows, help, and the update and activation
' services reached through BaseApp.Current. Most handlers are thin and forward to methods kept
' elsewhere in the partial class, such as ManageDocuments. They pass it the current txtSearch.Text
' and, for most entries, the company GUID stored in My.Settings. Bar visibility choices are
' written to My.Settings at once. A language change takes effect only after the restart that the
' user confirms.
Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Core.Log
Imports Jallavik.Framework.Nduja
Imports Jallavik.Framework.UI
Imports Jallavik.ADR.UI

Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form
    Implements IAppWinIndication

#Region " ToolStripManager.Merge Properties "

    ''' <summary>
    ''' Implements RebuildMenu by first reverting any earlier merge into barMain and barStatus, so
    ''' items from a previously active child are removed. It then merges the active child's own
    ''' strips into them. Without the revert, each call would stack another copy of the child's
    ''' items. Any exception is swallowed, leaving the bars as far as the merge got.
    ''' </summary>
    Public Sub reMerge() Implements IAppWinIndication.RebuildMenu
        Try

            ToolStripManager.RevertMerge(barMain)
            ToolStripManager.RevertMerge(barStatus)

            If (MyBase.ActiveMdiChild IsNot Nothing) Then
                ' A child strip is found by a control key equal to the parent bar's Name.
                ' IndexOfKey returns -1 when the child has no such strip, so a child with only a
                ' main bar still gets it merged.
                Dim intMainIndex As Integer = MyBase.ActiveMdiChild.Controls.IndexOfKey(barMain.Name)
                Dim intStatusIndex As Integer = MyBase.ActiveMdiChild.Controls.IndexOfKey(barStatus.Name)

                If (intMainIndex >= 0) Then ToolStripManager.Merge(MyBase.ActiveMdiChild.Controls(intMainIndex), barMain)
                If (intStatusIndex >= 0) Then ToolStripManager.Merge(MyBase.ActiveMdiChild.Controls(intStatusIndex), barStatus)
            End If
        Catch
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' One handler serves several menu items and toolbar buttons through its Handles list, and
    ''' mnuFileNewClass also ends up in NewRifiuto.
    ''' </summary>
    Private Sub mnuFileNewRifiuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNewClass.Click, mnuFileNewRifiuto.Click, tbrNewRifiuto.Click
        NewRifiuto()
    End Sub

    ''' <summary>
    ''' mnuFileNewONU shares this handler, so it creates a new Materia just like mnuFileNewMateria.
    ''' </summary>
    Private Sub mnuFileNewMateria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNewONU.Click, mnuFileNewMateria.Click, tbrNewMateria.Click
        NewMateria()
    End Sub

    Private Sub mnuFileReportONU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileReportONU.Click, tbrReportONU.Click
        NewReportMateria()
    End Sub

    Private Sub mnuFileNewCalcolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNewCalcolo.Click, tbrNewCalcolo.Click
        NewCalcolo()
    End Sub

    Private Sub tbrArchivio_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrArchivio.ButtonClick
        ' The archive toolbar button passes Guid.Empty as the company filter, whereas
        ' mnuFileOpenDoc passes the current company GUID with the same filter mode.
        ManageDocuments(enFilterMode.cnDocumento, Me.txtSearch.Text, Guid.Empty, String.Empty)
    End Sub

    Private Sub mnuFileOpenArchivio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenArchivio.Click
        ' The two archive menu items mirror each other. The clicked item's Checked value is copied
        ' to its twin so both menus agree, and the archive panel's visibility follows it.
        Me.mnuArchivioMostra.Checked = Me.mnuFileOpenArchivio.Checked
        Me.panArchivio.Visible = Me.mnuArchivioMostra.Checked
    End Sub

    Private Sub mnuArchivioMostra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArchivioMostra.Click
        Me.mnuFileOpenArchivio.Checked = Me.mnuArchivioMostra.Checked
        Me.panArchivio.Visible = Me.mnuArchivioMostra.Checked
    End Sub

    Private Sub mnuFileOpenRifiuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenRifiuto.Click, mnuArchivioRifiuto.Click
        ' Each open handler differs only in the enFilterMode it passes. All of them use the
        ' current search text and the company GUID from My.Settings, with an empty last argument.
        ManageDocuments(enFilterMode.cnRifiuto, Me.txtSearch.Text, My.Settings.AziendaCorrenteGUID, String.Empty)
    End Sub

    Private Sub mnuFileOpenMateria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenMateria.Click, mnuArchivioMateria.Click
        ManageDocuments(enFilterMode.cnMateria, Me.txtSearch.Text, My.Settings.AziendaCorrenteGUID, String.Empty)
    End Sub

    Private Sub mnuFileOpenCalcolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenCalcolo.Click, mnuArchivioCalcolo.Click
        ManageDocuments(enFilterMode.cnCalcolo, Me.txtSearch.Text, My.Settings.AziendaCorrenteGUID, String.Empty)
    End Sub

    Private Sub mnuFileOpenClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenClass.Click, mnuArchivioClass.Click
        ManageDocuments(enFilterMode.cnClassificazione, Me.txtSearch.Text, My.Settings.AziendaCorrenteGUID, String.Empty)
    End Sub

    Private Sub mnuFileOpenTrash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenTrash.Click, mnuArchivioTrash.Click
        ManageDocuments(enFilterMode.cnDeleted, Me.txtSearch.Text, My.Settings.AziendaCorrenteGUID, String.Empty)
    End Sub

    Private Sub mnuFileOpenDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenDoc.Click, mnuArchivioDoc.Click
        'dobbiamo mostrare tutti i documenti non più solo rifiuti ma anche materie
        ManageDocuments(enFilterMode.cnDocumento, Me.txtSearch.Text, My.Settings.AziendaCorrenteGUID, String.Empty)
    End Sub

    Private Sub tbrCloseArchivio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.mnuFileOpenArchivio.Checked = False
        Me.mnuArchivioMostra.Checked = False
        Me.panArchivio.Visible = False
    End Sub

    Private Sub mnuFileAziendeRubrica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileAziendeRubrica.Click, tbrRubrica.Click
        OpenRubrica()
    End Sub

    Private Sub mnuFileAziendeLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileAziendeLogin.Click, labAzienda.Click, labAzienda.DoubleClick
        Login()
    End Sub

    Private Sub mnuFileSaveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAll.Click, tbrSaveAll.Click
        'Cerco tutte la schede da salvare

        For Each fChild As Form In MyBase.MdiChildren
            ' Only the three editor types are saved, and any other MDI child is skipped. When
            ' Salva returns False, the pending event is shown and the loop goes on, so one failing
            ' editor does not stop the others from being saved.
            If TypeOf fChild Is frmEditScheda Then
                If Not DirectCast(fChild, frmEditScheda).Salva() Then BaseApp.Current.EventMan.Display()
            ElseIf TypeOf fChild Is frmEditCalcolo Then
                If Not DirectCast(fChild, frmEditCalcolo).Salva() Then BaseApp.Current.EventMan.Display()
            ElseIf TypeOf fChild Is frmEditRicerca Then
                If Not DirectCast(fChild, frmEditRicerca).Salva() Then BaseApp.Current.EventMan.Display()
            End If
        Next fChild
    End Sub

    Private Sub mnuFilePrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrinterSetup.Click
        priRiduciHome()

        PrintDialog1.ShowDialog(Me)
    End Sub

    Private Sub mnuFileBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileBackup.Click

        ' Display is called after the export whatever its outcome, so the event raised by
        ' ExportData is shown to the user. Restore below works the same way.
        ExportData()
        BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub mnuFileRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRestore.Click
        ImportData()
        BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        BaseApp.Current.Exit()
    End Sub

    Private Sub mnuView_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuView.DropDownOpening
        ' The check marks are refreshed from My.Settings each time the View menu opens, so they
        ' show the stored preference.
        Me.mnuViewBarMain.Checked = My.Settings.MostraBarMain
        Me.mnuViewBarStatus.Checked = My.Settings.MostraBarStatus
    End Sub

    Private Sub mnuViewBarMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewBarMain.Click
        ' The new visibility is saved to the settings immediately, so the choice is kept on the
        ' next start.
        barMain.Visible = Me.mnuViewBarMain.Checked
        My.Settings.MostraBarMain = barMain.Visible
        My.Settings.Save()
    End Sub

    Private Sub mnuViewBarStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewBarStatus.Click
        barStatus.Visible = Me.mnuViewBarStatus.Checked
        My.Settings.MostraBarStatus = barStatus.Visible
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Rebuilds the theme submenu each time it opens. The first pass syncs existing items with the
    ''' theme list, and the second adds items for themes that have no menu entry yet. Nothing
    ''' happens when there is no theme manager.
    ''' </summary>
    Private Sub mnuViewTheme_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewTheme.DropDownOpening
        If BaseApp.Current.ThemeMan IsNot Nothing Then
            Dim lstMenu As List(Of String) = BaseApp.Current.ThemeMan.GetThemeList()
            Dim strCurTheme As String = BaseApp.Current.ThemeMan.ThemeInSettings
            For Each tsiMenu As ToolStripItem In Me.mnuViewTheme.DropDownItems
                ' The theme editor entry and separators are skipped, so only theme entries are
                ' checked, hidden or matched.
                If (TypeOf tsiMenu Is ToolStripMenuItem) AndAlso (tsiMenu IsNot Me.mnuViewThemeEditor) Then
                    Dim tsmTheme As ToolStripMenuItem = CType(tsiMenu, ToolStripMenuItem)
                    Dim strTheme As String = If(tsmTheme.Tag Is Nothing, String.Empty, tsmTheme.Tag.ToString)
                    Dim blnChecked As Boolean = False

                    ' An item with an empty Tag is the default-theme entry, checked only when no
                    ' theme name is stored in the settings.
                    If String.IsNullOrEmpty(strTheme) Then
                        blnChecked = String.IsNullOrEmpty(strCurTheme)
                    Else
                        ' An item whose theme is no longer listed is hidden, except "Redmond2007",
                        ' which stays visible and can still be checked.
                        If lstMenu.Contains(strTheme) = False Then
                            If strTheme = "Redmond2007" Then
                                blnChecked = (strCurTheme = strTheme)
                            Else
                                tsmTheme.Visible = False
                            End If
                        Else
                            ' Removing the matched name keeps the second loop from creating a
                            ' duplicate item. Items added on earlier openings carry their theme
                            ' name as Tag, so repeated openings do not grow the menu.
                            lstMenu.Remove(strTheme)
                            blnChecked = (strCurTheme = strTheme)
                        End If
                    End If
                    tsmTheme.Checked = blnChecked
                End If
            Next tsiMenu

            ' Names listed before a "-" marker are inserted at the top, and names after it are
            ' appended at the bottom. Each insert goes to index 0, so the top group ends up
            ' reversed. For example, the list A, B, "-", C gives B, A, then the existing items,
            ' then C.
            Dim blnStandarOS As Boolean = True
            For Each strTheme As String In lstMenu
                If strTheme = "-" Then
                    blnStandarOS = False
                Else
                    Dim tsmTheme As New ToolStripMenuItem()
                    ' The Name drops spaces, but the Tag keeps the exact theme name, which the
                    ' click handler passes to LoadTheme.
                    tsmTheme.Name = strTheme.Replace(" ", String.Empty)
                    tsmTheme.Tag = strTheme
                    tsmTheme.Text = strTheme
                    tsmTheme.Checked = (strCurTheme = strTheme)
                    AddHandler tsmTheme.Click, AddressOf mnuViewThemeDefault_Click

                    If blnStandarOS Then Me.mnuViewTheme.DropDownItems.Insert(0, tsmTheme) Else Me.mnuViewTheme.DropDownItems.Add(tsmTheme)
                End If
            Next strTheme
        End If
    End Sub

    Private Sub mnuViewThemeDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewThemeDefault.Click
        ' Serves the default item and every theme item added at run time. An empty Tag restores
        ' the default theme and clears the stored name. Otherwise the tagged theme is loaded, and
        ' its name is stored only when LoadTheme succeeds; on failure the stored name is cleared.
        If (TypeOf sender Is ToolStripMenuItem) AndAlso (BaseApp.Current.ThemeMan IsNot Nothing) Then
            Dim tsm As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
            If (tsm.Tag Is Nothing) OrElse String.IsNullOrEmpty(tsm.Tag.ToString) Then
                BaseApp.Current.ThemeMan.DefaultTheme()
                BaseApp.Current.ThemeMan.ThemeInSettings = String.Empty
            ElseIf BaseApp.Current.ThemeMan.LoadTheme(tsm.Tag.ToString) Then
                BaseApp.Current.ThemeMan.ThemeInSettings = tsm.Tag.ToString
            Else
                BaseApp.Current.ThemeMan.ThemeInSettings = String.Empty
            End If
            ' After a theme change, the navigation bar's layout style is taken from the renderer
            ' when that renderer is an EasyRender.
            If TypeOf ToolStripManager.Renderer Is Framework.UI.EasyRender.EasyRender Then Me.Navibar.LayoutStyle = DirectCast(ToolStripManager.Renderer, Framework.UI.EasyRender.EasyRender).NaviBarLayout
        End If
    End Sub

    Private Sub mnuViewThemeEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewThemeEditor.Click
        Dim fEditor As New Framework.UI.EasyRender.frmEasyRenderEditor(BaseApp.Current.ThemeMan)
        fEditor.Show()
    End Sub

    ''' <summary>
    ''' Moves to the previous child in MdiChildren order, wrapping around. The loop remembers the
    ''' previous form and shows it on reaching the active child. If the active child is first, or
    ''' none is active, the loop ends with fLast set to the last child, which is shown instead. For
    ''' example, with children A, B, C: A active shows C, and C active shows B.
    ''' </summary>
    Private Sub mnuViewGoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGoBack.Click
        Dim blnNext As Boolean = False
        Dim fLast As Form = Nothing

        For Each fChild As Form In MyBase.MdiChildren
            If (fChild Is MyBase.ActiveMdiChild) And (fLast IsNot Nothing) Then
                BaseApp.ForcedShowForm(fLast)
                blnNext = True
                Exit For
            End If
            fLast = fChild
        Next
        If (Not blnNext) And (fLast IsNot Nothing) Then BaseApp.ForcedShowForm(fLast)
    End Sub

    Private Sub mnuViewGoForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewGoForward.Click
        Dim blnNext As Boolean = False
        Dim fFirst As Form = Nothing

        ' Moves to the next child, wrapping around. Finding the active child sets blnNext, and the
        ' following iteration shows the next form. If the active child is last, blnNext is still
        ' True after the loop, so the first child is shown. For example, with A, B, C: C active
        ' shows A. With no active child, nothing is shown.
        For Each fChild As Form In MyBase.MdiChildren
            If fFirst Is Nothing Then fFirst = fChild
            If blnNext Then
                BaseApp.ForcedShowForm(fChild)
                blnNext = False
                Exit For
            ElseIf fChild Is MyBase.ActiveMdiChild Then
                blnNext = True
            End If
        Next
        If blnNext And (fFirst IsNot Nothing) Then BaseApp.ForcedShowForm(fFirst)
    End Sub

    Private Sub mnuViewEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewEvents.Click
        Try
            ' The event-log report manager uses the current localisation, falling back to "it"
            ' when that is empty. An empty report name from ChooseReport skips loading and
            ' printing.
            rptManager = New Reports.clReportMan("EventLog", If(BaseApp.Localisation = String.Empty, "it", BaseApp.Localisation))
            Dim strReportName As String = rptManager.ChooseReport(Me)

            If (Not String.IsNullOrEmpty(strReportName)) Then
                Dim ds As New Datasets.adrfuDataSet

                Using ta As New Datasets.adrfuDataSetTableAdapters.fraEventLogTableAdapter
                    ta.Fill(ds.fraEventLog)
                End Using

                ' Report names ending in ".en" get the localisation table and an English
                ' destination locale. Any other name sets the destination parameter to Nothing.
                If strReportName.EndsWith(".en") Then
                    Dim dsX As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource

                    rptManager.ReportParameter("LocalisationTable") = dsX.Tables("LocalReportX")
                    rptManager.ReportParameter("LocaleDestination") = "en"
                Else
                    rptManager.ReportParameter("LocaleDestination") = Nothing
                End If

                rptManager.NomeClasse = strReportName
                rptManager.DataSetSource = ds
                rptManager.PrintPreview(Me)
            End If
        Catch ex As Exception
            ' Failures while loading or previewing are only appended to the global log; no message
            ' is shown.
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    Private Sub mnuViewPref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPref.Click
        priRiduciHome()

        ' Connection settings are written to the registry only when the dialog returns OK.
        If BaseApp.Current.ConnectionMan.LoadFromWindow(False) = Windows.Forms.DialogResult.OK Then
            BaseApp.Current.ConnectionMan.SaveToRegistry()
        End If
    End Sub

    Private Sub mnuViewProxy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewProxy.Click
        Dim frmProxySettings As New frmProxySettings()
        frmProxySettings.ShowDialog(Me)
    End Sub

    Private Sub mnuViewEtichette_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewEtichette.Click, tbrEtichette.Click
        OpenETI()
    End Sub

    Private Sub mnuViewHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewHome.Click, tbrHome.Click
        OpenHome()
    End Sub

    Private Sub mnuViewReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewReports.Click
        priRiduciHome()

        ' Replaces the shared rptManager with a parameterless manager; the report name chosen here
        ' is not used further in this handler.
        rptManager = New Reports.clReportMan
        rptManager.ChooseReport(Me)
    End Sub

    Private Sub mnuViewRSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewRSS01.Click, mnuViewRSS02.Click, mnuViewRSS03.Click, mnuNews01.Click, mnuNews02.Click, mnuNews03.Click
        Dim strKey As String = String.Empty
        ' The RSS and news items share one handler. The key is the item's trimmed Tag, or empty
        ' when the item has no Tag.
        If (TypeOf sender Is ToolStripItem) Then
            Dim tmi As ToolStripItem = DirectCast(sender, ToolStripItem)
            If (tmi.Tag IsNot Nothing) Then strKey = tmi.Tag.ToString().Trim()
        End If

        OpenRSS(strKey)
    End Sub

    Private Sub mnuViewLocaleIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLocaleIT.Click, mnuLocaleITA.Click
        ' Localisation is set before asking, and it stays set even if the user declines. Only a
        ' Yes answer sets RunAgain and exits, so the application starts again in the new language.
        ' The English handler below works the same way.
        BaseApp.Localisation = "it"
        BaseApp.Current.EventMan.Generate(110, {"Italiano", "Italian"})
        If BaseApp.Current.EventMan.Display() = enMsgBoxResult.Yes Then
            BaseApp.Current.RunAgain = True
            BaseApp.Current.Exit()
        End If
    End Sub

    Private Sub mnuViewLocaleEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLocaleEN.Click, mnuLocaleENG.Click
        BaseApp.Localisation = "en"
        BaseApp.Current.EventMan.Generate(110, {"Inglese", "English"})
        If BaseApp.Current.EventMan.Display() = enMsgBoxResult.Yes Then
            BaseApp.Current.RunAgain = True
            BaseApp.Current.Exit()
        End If
    End Sub


#Region " mnuWin "

    Private Sub mnuWinClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWinClose.Click
        'Chiude la finestra Attiva se ammesso
        If MyBase.ActiveMdiChild IsNot Nothing Then MyBase.ActiveMdiChild.Close()
    End Sub

    Private Sub mnuWinCloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWinCloseAll.Click
        ' MdiChildren returns an array, so closing forms inside the loop does not disturb the
        ' iteration. A child that cancels its own close stays open while the rest are still
        ' closed.
        For Each fChild As Form In MyBase.MdiChildren
            fChild.Close()
        Next fChild
    End Sub

    Private Sub mnuWinVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWinVer.Click
        MyBase.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub mnuWinOri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWinOri.Click
        MyBase.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub mnuWinCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWinCascade.Click
        MyBase.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub mnuWinIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWinIcons.Click
        MyBase.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

#End Region

#Region " mnuHelp "

    ''' <summary>
    ''' The update-related entries are refreshed every time the Help menu opens.
    ''' </summary>
    Private Sub mnuHelp_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.DropDownOpening
        priRefreshUpdateMenu()
    End Sub

    Private Sub mnuHelpContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        Help.ShowHelp(Me, BaseApp.HelpFile, HelpNavigator.TableOfContents)
    End Sub

    Private Sub mnuHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpIndex.Click
        Help.ShowHelp(Me, BaseApp.HelpFile, HelpNavigator.Index)
    End Sub

    Private Sub mnuHelpSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSearch.Click
        Help.ShowHelp(Me, BaseApp.HelpFile, HelpNavigator.Find)
    End Sub

    'Apre il file PDF che contiene la Guida
    Private Sub mnuHelpPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpPDF.Click
        ' The PDF path is the startup folder's Resources\Help folder plus the file name returned
        ' by GetString for "Help.pdf".
        BaseApp.OpenURL(Application.StartupPath & "\Resources\Help\" & BaseApp.GetString("Help.pdf"))
    End Sub

    Private Sub mnuCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckUpdate.Click
        'Forzo la verifica di un nuovo aggiornamento
        If BaseApp.Current.TasteSpicy IsNot Nothing Then
            ' Every update action here does nothing unless TasteSpicy and its AutoUpdater exist
            ' and the update service is not blocked. A clNdujaGUI has ForceEventDisplay set before
            ' it checks; any other type calls AutoUpdater.CheckUpdates(True).
            If BaseApp.Current.TasteSpicy.AutoUpdater IsNot Nothing Then
                If Not BaseApp.Current.AutoUpdateServiceBlocked Then
                    If TypeOf BaseApp.Current.TasteSpicy Is clNdujaGUI Then
                        Dim gui As clNdujaGUI = CType(BaseApp.Current.TasteSpicy, clNdujaGUI)
                        gui.ForceEventDisplay = True
                        gui.CheckUpdates()
                    Else
                        BaseApp.Current.TasteSpicy.AutoUpdater.CheckUpdates(True)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub mnuDelUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelUpdate.Click
        'Cancello il file aggiornamento

        If BaseApp.Current.TasteSpicy IsNot Nothing Then
            If BaseApp.Current.TasteSpicy.AutoUpdater IsNot Nothing Then
                If Not BaseApp.Current.AutoUpdateServiceBlocked Then
                    ' When DeletePatch reports failure, the pending event is shown through
                    ' EventMan.
                    If Not BaseApp.Current.TasteSpicy.AutoUpdater.DeletePatch() Then BaseApp.Current.EventMan.Display()
                End If
            End If
        End If
    End Sub

    Private Sub mnuFolderUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolderUpdate.Click
        If BaseApp.Current.TasteSpicy IsNot Nothing Then
            If BaseApp.Current.TasteSpicy.AutoUpdater IsNot Nothing Then
                If Not BaseApp.Current.AutoUpdateServiceBlocked Then
                    BaseApp.OpenURL(BaseApp.Current.TasteSpicy.AutoUpdater.DefaultLocalFolder)
                End If
            End If
        End If
    End Sub

    Private Sub mnuDisableUpdate_Click(sender As System.Object, e As System.EventArgs) Handles mnuDisableUpdate.Click
        ' Toggles the update service. Disabling needs confirmation through event 309, and only a
        ' Yes answer turns it off and then shows event 310; any other answer leaves it on.
        ' Enabling needs no confirmation and shows event 311. The menu item ends up Checked when
        ' the service is disabled and Unchecked when it is enabled.
        Dim blnCurState As Boolean = BaseApp.Current.AutoUpdateServiceEnabled
        If blnCurState Then
            If BaseApp.Current.EventMan.Generate(309) Then
                If BaseApp.Current.EventMan.Display = enMsgBoxResult.Yes Then
                    blnCurState = False
                    BaseApp.Current.AutoUpdateServiceEnabled = False
                    If BaseApp.Current.EventMan.Generate(310) Then BaseApp.Current.EventMan.Display
                End If
            End If
        Else
            blnCurState = True
            BaseApp.Current.AutoUpdateServiceEnabled = True
            If BaseApp.Current.EventMan.Generate(311) Then BaseApp.Current.EventMan.Display
        End If
        If blnCurState Then Me.mnuDisableUpdate.CheckState = CheckState.Unchecked Else Me.mnuDisableUpdate.CheckState = CheckState.Checked
    End Sub

    Private Sub mnuHelpTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpNor010.Click, mnuHelpNor020.Click, mnuHelpNor040.Click, mnuHelpNor050.Click, mnuHelpNorClassi.Click, mnuHelpNorKemler.Click, mnuHelpNorCP.Click, mnuHelpNor030.Click, mnuHelpClassificazione.Click, mnuHelpDisposizioni.Click, mnuHelpQtaLimitate.Click, mnuHelpGalleria.Click
        Dim strKey As String = String.Empty
        If TypeOf sender Is ToolStripMenuItem Then
            ' The help keyword comes from the menu item's Tag, or from the clicked node's Name
            ' when the event args are tree-node click args, and is passed to ShowHelp as the
            ' topic.
            strKey = CType(CType(sender, ToolStripMenuItem).Tag, String)
        ElseIf TypeOf e Is System.Windows.Forms.TreeNodeMouseClickEventArgs Then
            strKey = CType(e, TreeNodeMouseClickEventArgs).Node.Name
        End If
        Help.ShowHelp(Me, BaseApp.HelpFile, strKey)
    End Sub

    Private Sub mnuHelpOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOnline.Click
        BaseApp.OpenURL(BaseApp.GetString("Link.1"))
    End Sub

    Private Sub mnuHelpSegnalazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSegnalazioni.Click
        BaseApp.OpenURL(BaseApp.GetString("http://www.jallavik.com/it/support"))
    End Sub

    Private Sub mnuHelpOnline1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOnline1.Click
        BaseApp.OpenURL("http://www.unece.org/trans/danger/danger.html")
    End Sub

    Private Sub mnuHelpOnline2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOnline2.Click
        BaseApp.OpenURL("http://www.unece.org/trans/danger/publi/adr/adr2015/15contentse.html")
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        priRiduciHome()

        ' The indicator text is set before the About form loads and cleared with an empty string
        ' once the modal dialog closes.
        BaseApp.Current.Indicate("RTF_frmAbout_Load")
        Dim objAbout As New frmAbout
        objAbout.SetImages(My.Resources.adrLogo32, My.Resources.adrLogo256)
        objAbout.URL = BaseApp.GetString("Link.1")
        objAbout.ShowDialog(Me)
        BaseApp.Current.Indicate(String.Empty)
    End Sub

#End Region

    Private Sub buBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buBuy.Click
        ' The buy button's visibility is recomputed after forcing an activation check, and it
        ' depends on which GUI type TasteSpicy is.
        If BaseApp.Current.TasteSpicy IsNot Nothing Then
            If TypeOf BaseApp.Current.TasteSpicy Is Framework.Wasabi.clWasabiGUI Then
                Dim gui As Framework.Wasabi.clWasabiGUI = DirectCast(BaseApp.Current.TasteSpicy, Framework.Wasabi.clWasabiGUI)
                gui.ForceAdvice = True
                ' In demo mode the button stays visible while the check still reports a demo.
                ' Otherwise it is shown only when fewer than 61 days are left: 60 days shows it,
                ' and 61 hides it.
                If gui.IsDemo Then
                    gui.CheckActivation()
                    buBuy.Visible = gui.IsDemo
                Else
                    gui.CheckActivation()
                    buBuy.Visible = (gui.LeftDays() < 61)
                End If
            ElseIf TypeOf BaseApp.Current.TasteSpicy Is clNdujaGUI Then
                Dim gui As clNdujaGUI = CType(BaseApp.Current.TasteSpicy, clNdujaGUI)
                gui.ForceAdvice = True
                ' For clNdujaGUI in demo mode the same rule applies. When it is not a demo and
                ' ShowAdvice returns False, the button's visibility is the inverse of the
                ' ActivationWizard result. When ShowAdvice returns True, the button is left as it
                ' was.
                If gui.IsDemo Then
                    gui.CheckActivation()
                    buBuy.Visible = gui.IsDemo
                ElseIf Not gui.ShowAdvice Then
                    buBuy.Visible = Not gui.ActivationWizard
                End If
            End If
        End If
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        ' Only Enter starts a search; afterwards both the box text and its Tag are cleared, and
        ' other keys pass through unchanged.
        If e.KeyCode = Keys.Enter Then
            Search(txtSearch.Text)
            txtSearch.Text = String.Empty
            txtSearch.Tag = String.Empty
        End If
    End Sub

    Private Sub mnuSearchAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSearchAll.CheckedChanged
        ' Checking "search all" disables every option whose name starts with "mnuSearchIn", and
        ' unchecking enables them again; other items in the drop-down are untouched.
        Dim blnDisabled As Boolean = Me.mnuSearchAll.CheckState = CheckState.Checked
        For Each tsiDrop As ToolStripItem In Me.mnuSearchOptions.DropDownItems
            If tsiDrop.Name.StartsWith("mnuSearchIn") Then tsiDrop.Enabled = Not blnDisabled
        Next tsiDrop
    End Sub
End Class
