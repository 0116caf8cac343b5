Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Jallavik.ADR.UI

''' <summary>The main window's own jobs (home, archive, search, view, windows, backup, reports, help, updates, licence, news, edit, hints).</summary>
<Collection("App")>
Public Class MainWindowTests
    Inherits WindowTests
    ''' <summary>
    ''' Eight hex characters cut from a fresh GUID. xUnit builds a new instance for each test, so
    ''' every test gets its own value. It is put into references, colours and file names so that a
    ''' test can pick out its own rows and files in the shared database and data folder.
    ''' </summary>
    Private ReadOnly sId As String = Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New(fx As AppFixture)
        MyBase.New(fx)
    End Sub

#Region "Helpers"
    ''' <summary>Raises a control's event through its On… method, as the mouse or keyboard would.</summary>
    Private Shared Sub Raise(ctl As Object, sEvent As String, e As EventArgs)
        ' The method is found by the name "On" plus the event name and by the exact runtime type
        ' of e, whether public or not. For example, Raise(txt, "KeyDown", New
        ' KeyEventArgs(Keys.Enter)) calls OnKeyDown(KeyEventArgs), and the control's handlers run
        ' as they would for real input. If no such overload exists, GetMethod returns Nothing and
        ' the Invoke call throws.
        ctl.GetType.GetMethod("On" & sEvent, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, {e.GetType}, Nothing).Invoke(ctl, {e})
    End Sub

    ''' <summary>The modal window that a click on item opens (cancelled).</summary>
    Private Shared Function ModalOf(item As ToolStripItem) As Form
        Dim frmShown As Form = Nothing
        ' The handler is registered before the click because PerformClick only returns once the
        ' modal dialog that its handler showed has closed. Setting DialogResult is what ends that
        ' dialog's ShowDialog.
        Ui.WhenModal(Sub(f)
                         frmShown = f
                         f.DialogResult = DialogResult.Cancel
                     End Sub)
        Ui.Run(Sub() item.PerformClick())
        ' Stays Nothing when the click showed no modal window, so callers can assert on the result
        ' directly.
        Return frmShown
    End Function

    Private Shared Sub WaitFor(cond As Func(Of Boolean))
        ' The deadline is ten seconds of wall-clock time from the first call, not from each poll.
        Dim dtEnd As Date = Now.AddSeconds(10)
        ' Polls every 50 ms for state that changes only after the triggering call has returned,
        ' such as the home window fading out. Past the deadline it throws TimeoutException, so the
        ' test fails instead of hanging.
        Do Until Ui.Run(cond)
            If Now > dtEnd Then Throw New TimeoutException()
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' The application's shared Default settings object. Menu handlers and the tests read and write
    ''' the same instance, so a change made through a menu shows up here at once.
    ''' </summary>
    Private ReadOnly Property Settings As Jallavik.ADR.My.MySettings
        Get
            Return Jallavik.ADR.My.MySettings.Default
        End Get
    End Property

    ''' <summary>The main window with no child window left open.</summary>
    Private Function CleanMainWindow() As mdiMain
        ' Closes every MDI child through the Window menu's Close All item and calls Ui.Pump before
        ' checking that none remain. Tests that later use Single or Length on MdiChildren rely on
        ' starting from zero.
        Dim frm As mdiMain = fx.MainWindow()
        Ui.Run(Sub() frm.mnuWinCloseAll.PerformClick())
        Ui.Pump()
        Assert.Empty(Ui.Run(Function() frm.MdiChildren))
        Return frm
    End Function
#End Region

#Region "Jobs"
    ''' <summary>
    ''' The home window must be visible and owned by the main window. A click on its new-waste
    ''' picture must add exactly one classification child, maximized, and the home window must end
    ''' up disposed.
    ''' </summary>
    <Fact>
    Public Sub HomePicture_NewWaste_OpensAClassificationAndFadesOut()
        Dim frm As mdiMain = CleanMainWindow()
        Dim home As frmHome = Ui.Run(Function()
                                         frm.mnuViewHome.PerformClick()
                                         Return frm.frmMiaHome
                                     End Function)
        Assert.True(Ui.Run(Function() home.Visible AndAlso home.Owner Is frm))
        ' A PictureBox has no PerformClick, so the click is raised through OnClick.
        Ui.Run(Sub() Raise(home.picNewCER, "Click", EventArgs.Empty))
        Dim frmNew As frmClass = Ui.Run(Function() frm.MdiChildren.OfType(Of frmClass).Single())
        Assert.Equal(FormWindowState.Maximized, Ui.Run(Function() frmNew.WindowState))
        ' Disposal can happen after the click has returned, so the test polls for it instead of
        ' asserting once.
        WaitFor(Function() home.IsDisposed)
    End Sub

    <Fact>
    Public Sub RecentDocument_OpensOnceFromHomeAndFromTheNavigationBar()
        Dim frm As mdiMain = CleanMainWindow()
        Dim g As Guid = NewSheet("CER", "Rif. recente " & sId, Settings.AziendaCorrenteGUID, "150110", dtDoc:=#1/1/2099#)
        ' Closing the home window and opening it again with OpenHome makes it read its recent list
        ' after the new sheet exists.
        Ui.Run(Sub() frm.frmMiaHome.CloseForm(True))
        Dim home As frmHome = Ui.Run(Function()
                                         frm.OpenHome()
                                         Return frm.frmMiaHome
                                     End Function)
        ' Without a window manager (Xvfb) a top-level window is never activated: the test activates it, as one would.
        Ui.Run(Sub() Raise(home, "Activated", EventArgs.Empty))
        Ui.Run(Sub()
                   ' Single with a predicate fails if the new sheet is missing from the recent
                   ' list or appears in it twice.
                   Dim item As ListViewItem = home.lisRecenti.Items.Cast(Of BrightIdeasSoftware.OLVListItem).Single(Function(i) DirectCast(i.RowObject, frmHome.clRecentDocument).GUID = g)
                   item.Selected = True
                   ' A left-button double click (click count 2) on the selected row is what opens
                   ' the document.
                   Raise(home.lisRecenti, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
               End Sub)
        Dim frmSheet As frmEditScheda = Ui.Run(Function() frm.MdiChildren.OfType(Of frmEditScheda).Single())
        ' The editor that opened must hold the same GUID as the sheet that was double-clicked.
        Assert.Equal(g, frmSheet.GUIDDoc)
        Ui.Run(Sub() frmSheet.Close())

        ' The editor put itself in the navigation bar's recent list; a click on it reopens the sheet, twice gives one window.
        Ui.Run(Sub() frm.Navibar.navMain.ActiveBand = frm.Navibar.barWin)
        Ui.Run(Sub() frm.Navibar.navMain.ActiveBand = frm.Navibar.barDB)
        ' The node is clicked twice. The Single on the following assertion then proves that the
        ' second click reused the open editor instead of opening another.
        For i As Integer = 1 To 2
            Ui.Run(Sub()
                       ' The node is looked up by key, and the key is the GUID in its default
                       ' hyphenated string form.
                       Dim node As TreeNode = frm.Navibar.tvRecenti.Nodes(g.ToString)
                       Raise(frm.Navibar.tvRecenti, "NodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
                   End Sub)
        Next
        Assert.Equal(g, Ui.Run(Function() frm.MdiChildren.OfType(Of frmEditScheda).Single().GUIDDoc))
    End Sub

    <Fact>
    Public Sub ArchiveOfWaste_ListsTheCodeTypedInTheSearchBox()
        Dim frm As mdiMain = CleanMainWindow()
        ' Builds a six-digit code that starts with 9 from the hash of sId, keeping the last five
        ' digits and zero-padding them. For example, a hash of 1234567 gives 1234567 Mod 100000 =
        ' 34567, and the code becomes 934567.
        Dim sCER As String = "9" & (Math.Abs(sId.GetHashCode()) Mod 100000).ToString("00000")
        NewSheet("CER", "Archivio " & sId, Settings.AziendaCorrenteGUID, sCER)
        ' The second sheet has the same code but the kind "CE$". The row count of 1 and the
        ' reference in the single row show that only the "CER" sheet is listed.
        NewSheet("CE$", "Bozza " & sId, Settings.AziendaCorrenteGUID, sCER)
        Ui.Run(Sub()
                   ' The search box text is what the waste-archive item uses as its code filter,
                   ' as the window title asserted below shows.
                   frm.txtSearch.Text = sCER
                   frm.mnuFileOpenRifiuto.PerformClick()
               End Sub)
        Dim frmArc As frmArchivio = frm.frmChildMioArchivio
        Assert.Equal("Archivio - Tremcards rifiuto dell'azienda " & Settings.AziendaCorrenteCI & " con CER " & sCER, Ui.Run(Function() frmArc.Text))
        Assert.Equal(1, Ui.Run(Function() frmArc.grdDoc.grdList.RowCount))
        ' Column 1 of row 0 holds the reference of the only listed document.
        Assert.Equal("Archivio " & sId, Ui.Run(Function() frmArc.grdDoc.grdList(1, 0).Value))
    End Sub

    <Fact>
    Public Sub SearchBox_EnterFiltersAllDocumentsAndEmptiesTheBox()
        Dim frm As mdiMain = CleanMainWindow()
        ' Two sheets of different kinds whose references both begin with the search text, so the
        ' search over all kinds must list both.
        NewSheet("ONU", "rif. cerca " & sId, Settings.AziendaCorrenteGUID, sONU:="1203")
        NewSheet("CER", "rif. cerca " & sId & " bis", Settings.AziendaCorrenteGUID, "150110")
        Ui.Run(Sub()
                   frm.txtSearch.Text = "rif. cerca " & sId
                   ' The key goes to the ToolStripTextBox's inner TextBox, where the Enter
                   ' handling happens.
                   Raise(frm.txtSearch.TextBox, "KeyDown", New KeyEventArgs(Keys.Enter))
               End Sub)
        Dim frmArc As frmArchivio = frm.frmChildMioArchivio
        Assert.EndsWith("Tutti i documenti dell'azienda " & Settings.AziendaCorrenteCI & " il cui riferimento comincia con rif. cerca " & sId, Ui.Run(Function() frmArc.Text))
        Assert.Equal(2, Ui.Run(Function() frmArc.grdDoc.grdList.RowCount))
        ' After a search the box is emptied, ready for the next query.
        Assert.Equal(String.Empty, Ui.Run(Function() frm.txtSearch.Text))

        ' Without "search all", only the checked kinds of document are searched.
        Ui.Run(Sub()
                   ' Each click on mnuSearchIn2 toggles its check. The second click after the
                   ' search undoes the first, and Search All is set back to True, so later tests
                   ' find the options as they were.
                   frm.mnuSearchAll.Checked = False
                   DirectCast(frm.mnuSearchOptions.DropDownItems("mnuSearchIn2"), ToolStripMenuItem).PerformClick()
                   frm.txtSearch.Text = "rif. cerca " & sId
                   Raise(frm.txtSearch.TextBox, "KeyDown", New KeyEventArgs(Keys.Enter))
                   DirectCast(frm.mnuSearchOptions.DropDownItems("mnuSearchIn2"), ToolStripMenuItem).PerformClick()
                   frm.mnuSearchAll.Checked = True
               End Sub)
        ' With only that kind checked, the title changes to the materia archive, and just one of
        ' the two sheets is listed.
        Assert.StartsWith("Archivio - Tremcards materia", Ui.Run(Function() frmArc.Text))
        Assert.Equal(1, Ui.Run(Function() frmArc.grdDoc.grdList.RowCount))

        ' about:config only answers with its message.
        Reply(DialogResult.OK)
        ' Search is called directly here, bypassing the box. The only effect expected is a single
        ' message.
        Ui.Run(Sub() frm.Search("about:config"))
        Assert.Equal(BaseApp.GetString("Qui non c'è nessuna configurazione nascosta: tutte le opzioni sono nei menu."), lstSaid.Single())
    End Sub

    <Fact>
    Public Sub ViewMenu_TogglesTheToolbarAndTheArchivePanel_AndKeepsTheChoice()
        Dim frm As mdiMain = fx.MainWindow()
        ' Raising DropDownShow lets the menu set its Checked marks from the settings before they
        ' are read.
        Ui.Run(Sub() Raise(frm.mnuView, "DropDownShow", EventArgs.Empty))
        Dim bShown As Boolean = Settings.MostraBarMain
        Assert.Equal(bShown, Ui.Run(Function() frm.mnuViewBarMain.Checked))
        ' The second click in Finally restores the toolbar and the saved choice even if an
        ' assertion fails in between.
        Try
            Ui.Run(Sub() frm.mnuViewBarMain.PerformClick())
            Assert.Equal(Not bShown, Ui.Run(Function() frm.barMain.Visible))
            Assert.Equal(Not bShown, Settings.MostraBarMain)
        Finally
            Ui.Run(Sub() frm.mnuViewBarMain.PerformClick())
        End Try
        Assert.Equal(bShown, Settings.MostraBarMain)

        ' The File menu item and the archive panel's own item must mirror each other. Each click
        ' flips both the panel's visibility and the other item's check.
        Dim bPanel As Boolean = Ui.Run(Function() frm.mnuFileOpenArchivio.Checked)
        Ui.Run(Sub() frm.mnuFileOpenArchivio.PerformClick())
        Assert.Equal(Not bPanel, Ui.Run(Function() frm.panArchivio.Visible))
        Assert.Equal(Not bPanel, Ui.Run(Function() frm.mnuArchivioMostra.Checked))
        Ui.Run(Sub() frm.mnuArchivioMostra.PerformClick())
        Assert.Equal(bPanel, Ui.Run(Function() frm.panArchivio.Visible))
        Assert.Equal(bPanel, Ui.Run(Function() frm.mnuFileOpenArchivio.Checked))

        ' Collapsing the navigation bar narrows the panel and locks the splitter; expanding gives both back.
        Dim iWidth As Integer = Ui.Run(Function() frm.panArchivio.Width)
        Ui.Run(Sub() frm.Navibar.Collapsed = True)
        ' A collapsed navigation bar leaves the panel 32 pixels wide and disables the splitter.
        ' Expanding it restores the earlier width and re-enables the splitter.
        Assert.Equal((32, False), Ui.Run(Function() (frm.panArchivio.Width, frm.spiMain.Enabled)))
        Ui.Run(Sub() frm.Navibar.Collapsed = False)
        Assert.Equal((iWidth, True), Ui.Run(Function() (frm.panArchivio.Width, frm.spiMain.Enabled)))
    End Sub

    <Fact>
    Public Sub ThemeMenu_LoadsAndKeepsTheChosenTheme_AndOpensTheEditor()
        Dim frm As mdiMain = fx.MainWindow()
        ' The theme saved before the test, put back in Finally.
        Dim sBefore As String = fx.App.ThemeMan.ThemeInSettings
        ' Raises DropDownShow on every call so the checks reflect the current theme. It then finds
        ' the single entry whose Tag equals the theme name and returns whether it is checked.
        Dim isChecked = Function(sTheme As String) Ui.Run(Function()
                                                              Raise(frm.mnuViewTheme, "DropDownShow", EventArgs.Empty)
                                                              Return frm.mnuViewTheme.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(m) CStr(m.Tag) = sTheme).Checked
                                                          End Function)
        Try
            ' The listed themes get an entry each; the default entry names one of them.
            Dim sDefault As String = CStr(frm.mnuViewThemeDefault.Tag)
            Dim sTheme As String = Ui.Run(Function()
                                              Raise(frm.mnuViewTheme, "DropDownShow", EventArgs.Empty)
                                              ' Chooses the first entry that has a Tag naming a
                                              ' theme other than the default, so the click changes
                                              ' the theme.
                                              Dim tsm As ToolStripMenuItem = frm.mnuViewTheme.DropDownItems.OfType(Of ToolStripMenuItem).First(Function(m) m.Tag IsNot Nothing AndAlso CStr(m.Tag) <> sDefault)
                                              tsm.PerformClick()
                                              Return CStr(tsm.Tag)
                                          End Function)
            Assert.Equal(sTheme, fx.App.ThemeMan.ThemeInSettings)
            ' Loading a theme installs an EasyRender renderer on ToolStripManager.
            Assert.IsType(Of Jallavik.Framework.UI.EasyRender.EasyRender)(Ui.Run(Function() ToolStripManager.Renderer))
            Assert.True(isChecked(sTheme))
            Assert.False(isChecked(sDefault))

            Ui.Run(Sub() frm.mnuViewThemeDefault.PerformClick())
            Assert.Equal(sDefault, fx.App.ThemeMan.ThemeInSettings)
            ' Exactly one of the two entries is checked at each step.
            Assert.True(isChecked(sDefault))
            Assert.False(isChecked(sTheme))

            Ui.Run(Sub() frm.mnuViewThemeEditor.PerformClick())
            Dim frmEditor As Form = Ui.Run(Function() Application.OpenForms.OfType(Of Jallavik.Framework.UI.EasyRender.frmEasyRenderEditor).Single())
            ' The theme editor opens as a non-modal window, so PerformClick returns while it stays
            ' open and the test has to close it.
            Assert.False(Ui.Run(Function() frmEditor.Modal))
            Ui.Run(Sub() frmEditor.Close())
        Finally
            fx.App.ThemeMan.ThemeInSettings = sBefore
            ' If there was no saved theme, or it no longer loads (LoadTheme returns False), the
            ' default theme is applied instead.
            Ui.Run(Sub() If sBefore = String.Empty OrElse Not fx.App.ThemeMan.LoadTheme(sBefore) Then fx.App.ThemeMan.DefaultTheme())
        End Try
    End Sub

    <Fact>
    Public Sub WindowMenu_TilesStepsAndClosesTheOpenWindows()
        Dim frm As mdiMain = CleanMainWindow()
        ' Three sheets are opened as three editor windows, then the Window menu arranges them.
        Dim g() As Guid = Enumerable.Range(1, 3).Select(Function(i) NewSheet("CER", "Finestra " & i & " " & sId, Settings.AziendaCorrenteGUID, "150110")).ToArray
        Ui.Run(Sub()
                   For Each gDoc As Guid In g
                       frm.OpenScheda(gDoc)
                   Next
                   frm.mnuWinVer.PerformClick()
               End Sub)
        Dim rc() As Rectangle = Ui.Run(Function() frm.MdiChildren.Select(Function(f) f.Bounds).ToArray)
        Assert.Equal(3, rc.Length)
        ' Three distinct Left values and a single Top value mean the windows sit side by side in
        ' one row.
        Assert.Equal(3, rc.Select(Function(r) r.Left).Distinct().Count)
        Assert.Single(rc.Select(Function(r) r.Top).Distinct())

        ' Forward from the last window wraps round to the first; back from the first to the last.
        Ui.Run(Sub() frm.MdiChildren(2).Activate())
        Ui.Run(Sub() frm.mnuViewGoForward.PerformClick())
        Assert.Same(Ui.Run(Function() frm.MdiChildren(0)), Ui.Run(Function() frm.ActiveMdiChild))
        Ui.Run(Sub() frm.mnuViewGoBack.PerformClick())
        Assert.Same(Ui.Run(Function() frm.MdiChildren(2)), Ui.Run(Function() frm.ActiveMdiChild))

        ' Close acts only on the active window, leaving two; Close All then empties the list.
        Ui.Run(Sub() frm.mnuWinClose.PerformClick())
        Assert.Equal(2, Ui.Run(Function() frm.MdiChildren.Length))
        Ui.Run(Sub() frm.mnuWinCloseAll.PerformClick())
        Assert.Empty(Ui.Run(Function() frm.MdiChildren))
    End Sub

    <Fact>
    Public Sub SaveAll_WritesEveryOpenSheet()
        Dim frm As mdiMain = CleanMainWindow()
        Dim g() As Guid = {NewSheet("CER", "Salva 1 " & sId, Settings.AziendaCorrenteGUID, "150110"),
                           NewSheet("ONU", "Salva 2 " & sId, Settings.AziendaCorrenteGUID, sONU:="1203")}
        Ui.Run(Sub()
                   For Each gDoc As Guid In g
                       frm.OpenScheda(gDoc)
                   Next
               End Sub)
        Ui.Run(Sub()
                   For Each f As frmEditScheda In frm.MdiChildren.OfType(Of frmEditScheda)
                       ' Each editor is switched to edit mode with its toolbar button before its
                       ' colour field is changed.
                       f.tbrEdit.PerformClick()
                       f.uDocMain.txtColore.Text = "Colore " & sId
                   Next
                   ' One Save All must write both sheets, which are of different kinds.
                   frm.mnuFileSaveAll.PerformClick()
               End Sub)
        For Each gDoc As Guid In g
            ' The database is read directly by GUID to confirm that each changed value reached
            ' docScheda.
            Assert.Equal("Colore " & sId, fx.Query("SELECT Colore FROM docScheda WHERE GUID = @p0", gDoc).Rows(0)(0))
        Next
        ' No window title may still carry the "(modificata)" mark once everything is saved.
        Assert.DoesNotContain(Ui.Run(Function() frm.MdiChildren.Select(Function(f) f.Text).ToArray), Function(s) s.Contains("(modificata)"))
        Ui.Run(Sub() frm.mnuWinCloseAll.PerformClick())
    End Sub

    <Fact>
    Public Sub PrinterSetup_ShowsThePrintDialog()
        Dim frm As mdiMain = fx.MainWindow()
        ' The object held in the print dialog's "form" field must be the same window that the
        ' click showed as modal.
        Assert.Same(Field(frm.PrintDialog1, "form"), ModalOf(frm.mnuFilePrinterSetup)) ' the window of the main window's print dialog
    End Sub

    <Fact>
    Public Sub BackupAndRestore_RoundTripBringsBackTheExportedData()
        Dim frm As mdiMain = CleanMainWindow()
        Dim gSheet As Guid = NewSheet("CER", "Backup " & sId, Settings.AziendaCorrenteGUID, "150110")
        Dim gGone As Guid = NewSheet("ONU", "Perso " & sId, Settings.AziendaCorrenteGUID, sONU:="1203")
        ' The backup file name comes from the program's own default-name rule, inside the test
        ' data folder.
        Dim sFile As String = Path.Combine(fx.DataFolder, BaseApp.GetDefaultFileName("XML", "BAK"))

        ChooseFile(frm.comSaveDB, sFile)
        Reply(DialogResult.OK)
        Ui.Run(Sub() frm.mnuFileBackup.PerformClick())
        ' The export ends with a message that names the file.
        Assert.Equal(String.Format(BaseApp.GetString("Esportazione completata nel file {0}."), sFile), lstSaid.Single())
        Dim ds As New DataSet
        ds.ReadXml(sFile)
        ' For each listed table, the row count in the XML must equal the count in the database. A
        ' table absent from the file counts as 0 rows, which covers empty tables.
        For Each sTable As String In {"fraVersione", "fraBLOB", "Azienda", "docRicerca", "docEsenzione", "docScheda"}
            Assert.Equal(fx.Query("SELECT COUNT(*) FROM " & sTable).Rows(0)(0), If(ds.Tables.Contains(sTable), ds.Tables(sTable).Rows.Count, 0))
        Next
        ' A Guid column type can only come from a schema written into the file; columns that
        ' ReadXml infers are strings.
        Assert.Equal(GetType(Guid), ds.Tables("docScheda").Columns("GUID").DataType)

        ' One sheet is changed and the other is deleted after the backup. The restore must treat
        ' them differently.
        fx.Query("UPDATE docScheda SET CI = @p1 WHERE GUID = @p0", gSheet, "Cambiato " & sId)
        fx.Query("DELETE FROM docScheda WHERE GUID = @p0", gGone)
        ' No: ask for each record already there; overwrite only the changed sheet. The lost one comes back unasked.
        lstSaid.Clear()
        Dim lstListed As New List(Of String)
        ChooseFile(frm.comOpenDB, sFile, lstListed)
        Reply(DialogResult.No)
        Dim answer As Action(Of Form) = Nothing
        ' The handler registers itself again each time it runs, so it answers every message box in
        ' turn. It records each text and answers Yes only to the question that mentions the
        ' changed reference.
        answer = Sub(f)
                     Dim sText As String = CStr(Field(f, "msgbox_text"))
                     lstSaid.Add(sText)
                     f.DialogResult = If(sText.Contains("Cambiato " & sId), DialogResult.Yes, DialogResult.No)
                     Ui.WhenModal(answer)
                 End Sub
        ' The delegate variable is declared before it is assigned so that the lambda can refer to
        ' itself.
        Ui.WhenModal(answer)
        Ui.Run(Sub() frm.mnuFileRestore.PerformClick())
        Ui.Unused()
        Assert.Contains(Path.GetFileName(sFile), lstListed)
        ' The changed sheet was overwritten (Yes), so its reference is back to the value in the
        ' file.
        Assert.Equal("Backup " & sId, fx.Query("SELECT CI FROM docScheda WHERE GUID = @p0", gSheet).Rows(0)(0))
        Assert.Equal("Perso " & sId, fx.Query("SELECT CI FROM docScheda WHERE GUID = @p0", gGone).Rows(0)(0))
        Assert.Equal(BaseApp.GetString("Importazione completata."), lstSaid.Last())
        ' The deleted sheet was restored without any message mentioning it.
        Assert.DoesNotContain(lstSaid, Function(s) s.Contains("Perso " & sId))
    End Sub

    <Fact>
    Public Sub EventLog_ShowsTheStoredEventsInAPreview()
        Dim frm As mdiMain = fx.MainWindow()
        ' Writes a stored event with the code 9701, which is looked for in the report data below.
        fx.App.EventMan.Generate(9701)
        Reply(DialogResult.OK)
        Ui.Run(Sub() fx.App.EventMan.Display())
        Dim sPreview As String = Nothing
        ' Two modal windows are answered for the Events item: the first with OK, the second by
        ' recording its title and closing it.
        Ui.WhenModal(Sub(f) f.DialogResult = DialogResult.OK)
        Ui.WhenModal(Sub(f)
                         sPreview = f.Text
                         f.Close()
                     End Sub)
        Ui.Run(Sub() frm.mnuViewEvents.PerformClick())
        Assert.NotNull(sPreview)
        ' The rows behind the preview must match the fraEventLog table one for one and include the
        ' event just generated.
        Dim ds As DataSet = Ui.Run(Function() DirectCast(Field(frm, "rptManager"), Jallavik.Framework.UI.Reports.absReportMan).DataSetSource)
        Assert.Equal(fx.Query("SELECT COUNT(*) FROM fraEventLog").Rows(0)(0), ds.Tables("fraEventLog").Rows.Count)
        Assert.Contains(ds.Tables("fraEventLog").Rows.Cast(Of DataRow), Function(r) r("Codice").Equals(9701))
    End Sub

    <Fact>
    Public Sub ReportsMenu_OffersThePicker()
        Dim frm As mdiMain = fx.MainWindow()
        ' Starts at -1 so the assertion fails if the picker never appeared.
        Dim iReports As Integer = -1
        Ui.WhenModal(Sub(f)
                         iReports = f.Controls.OfType(Of ListBox).Single().Items.Count
                         f.DialogResult = DialogResult.Cancel
                     End Sub)
        Ui.Run(Sub() frm.mnuViewReports.PerformClick())
        Assert.True(iReports > 0)
    End Sub

    <Fact>
    Public Sub ProxyMenu_ShowsTheProxySettings()
        Dim frm As mdiMain = fx.MainWindow()
        Assert.IsType(Of Jallavik.Framework.UI.frmProxySettings)(ModalOf(frm.mnuViewProxy))
    End Sub

    <Fact>
    Public Sub AboutBox_ShowsTheTitleAndTheWebSite()
        Dim frm As mdiMain = fx.MainWindow()
        Dim frmShown As Jallavik.Framework.UI.frmAbout = Nothing
        Dim sURL As String = Nothing
        Ui.WhenModal(Sub(f)
                         frmShown = DirectCast(f, Jallavik.Framework.UI.frmAbout)
                         sURL = frmShown.URL
                         f.DialogResult = DialogResult.OK
                     End Sub)
        Ui.Run(Sub() frm.mnuHelpAbout.PerformClick())
        ' The link shown in the About box must equal the "Link.1" string resource.
        Assert.Equal(BaseApp.GetString("Link.1"), sURL)
        ' The Help menu item reads as the window title followed by "...".
        Assert.EndsWith(fx.App.WindowsTitle & "...", Ui.Run(Function() frm.mnuHelpAbout.Text))
    End Sub

    <Fact>
    Public Sub Help_TheHelpFileHoldsEveryNormativaTopic_ThePdfManualIsBesideTheProgram()
        Dim frm As mdiMain = fx.MainWindow()
        ' The compiled help names each of its pages ("/topic.htm") in its directory.
        Dim sChm As String = File.ReadAllText(BaseApp.HelpFile, Text.Encoding.GetEncoding(28591))
        ' Only menu entries whose Tag is a string ending in ".htm" are topics. There must be
        ' exactly twelve, and each must appear in the file as "/name.htm", as must the extra
        ' introduction page.
        Dim lstTopics As List(Of String) = Ui.Run(Function() frm.mnuHelpNor.DropDownItems.OfType(Of ToolStripItem).Select(Function(i) TryCast(i.Tag, String)).Where(Function(s) s IsNot Nothing AndAlso s.EndsWith(".htm")).ToList())
        Assert.Equal(12, lstTopics.Count)
        For Each sTopic As String In lstTopics.Concat({"adr6_Normativa.htm"})
            Assert.Contains("/" & sTopic, sChm)
        Next
        ' The PDF manual, named by the "Help.pdf" string, lies in Resources\Help next to the
        ' program's assembly.
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(GetType(mdiMain).Assembly.Location), "Resources", "Help", BaseApp.GetString("Help.pdf"))))
    End Sub

    <Fact>
    Public Sub Updates_CheckFindsNothingNewer_DeleteEmptiesTheFolder_DisableAndEnable()
        Dim frm As mdiMain = fx.MainWindow()
        Dim upd = fx.App.TasteSpicy.AutoUpdater
        Dim bBefore As Boolean = fx.App.AutoUpdateServiceEnabled
        ' An update older than the program (3.2.0.0) is not newer, though the application object is the tests' own.
        Dim sFeed As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Updates", "updates.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(sFeed))
        File.WriteAllText(sFeed, "<Updates><Update Version=""2.0.0.0"" File=""old.zip"" /></Updates>")
        Try
            fx.App.AutoUpdateServiceEnabled = True
            Ui.Run(Sub() Raise(frm.mnuHelp, "DropDownShow", EventArgs.Empty))
            ' With the service enabled, opening the Help menu enables both the Check and Delete
            ' items.
            Assert.True(Ui.Run(Function() frm.mnuCheckUpdate.Enabled AndAlso frm.mnuDelUpdate.Enabled))

            Reply(DialogResult.OK)
            Ui.Run(Sub() frm.mnuCheckUpdate.PerformClick())
            Assert.Equal(BaseApp.GetString("Non ci sono aggiornamenti più recenti della versione in uso."), lstSaid.Single())

            ' A file placed in the updater's local folder must be gone after Delete.
            Dim sPatch As String = Path.Combine(upd.DefaultLocalFolder, "patch-" & sId & ".zip")
            File.WriteAllText(sPatch, "x")
            Ui.Run(Sub() frm.mnuDelUpdate.PerformClick())
            Assert.False(File.Exists(sPatch))

            lstSaid.Clear()
            ' Disabling shows a question, answered Yes, and then a notice, answered OK. Enabling
            ' again shows only a notice. The final list asserts all three texts in that order.
            Reply(DialogResult.Yes)
            Reply(DialogResult.OK)
            Ui.Run(Sub() frm.mnuDisableUpdate.PerformClick())
            Assert.False(fx.App.AutoUpdateServiceEnabled)
            Assert.True(Ui.Run(Function() frm.mnuDisableUpdate.Checked))
            Ui.Run(Sub() Raise(frm.mnuHelp, "DropDownShow", EventArgs.Empty))
            ' While the service is disabled, the Check item is disabled once the menu is shown
            ' again.
            Assert.False(Ui.Run(Function() frm.mnuCheckUpdate.Enabled))
            Reply(DialogResult.OK)
            Ui.Run(Sub() frm.mnuDisableUpdate.PerformClick())
            Assert.True(fx.App.AutoUpdateServiceEnabled)
            Assert.False(Ui.Run(Function() frm.mnuDisableUpdate.Checked))
            Assert.Equal({BaseApp.GetString("Disattivare gli aggiornamenti automatici?"), BaseApp.GetString("Aggiornamenti automatici disattivati."),
                          BaseApp.GetString("Aggiornamenti automatici attivati.")}, lstSaid)
        Finally
            ' The feed file and the original service setting are restored even if an assertion
            ' fails.
            File.Delete(sFeed)
            fx.App.AutoUpdateServiceEnabled = bBefore
        End Try
    End Sub

    <Fact>
    Public Sub BuyButton_IsShownAndTheLicenceStillRefuses()
        Dim frm As mdiMain = fx.MainWindow()
        Assert.True(Ui.Run(Function() frm.buBuy.Available))
        Reply(DialogResult.OK)
        Ui.Run(Sub() frm.buBuy.PerformClick())
        ' The click only reports that the licence is not activated, and the button stays available
        ' afterwards.
        Assert.Contains("non è attivato", lstSaid.Single())
        Assert.True(Ui.Run(Function() frm.buBuy.Available))
    End Sub

    <Fact>
    Public Sub NewsViewer_ListsALocalFeed_AndStaysUsableWhenItCannotBeRead()
        Dim frm As mdiMain = fx.MainWindow()
        Dim sFeed As String = Path.Combine(fx.DataFolder, "feed-" & sId & ".xml")
        ' A two-item RSS feed in the data folder; the second item has no publication date.
        File.WriteAllText(sFeed, "<?xml version=""1.0""?><rss version=""2.0""><channel><title>Notizie " & sId & "</title><description>Prove</description><link>http://127.0.0.1/</link>" &
                          "<item><title>Uno</title><link>http://127.0.0.1/1</link><pubDate>Mon, 06 Jan 2025 10:00:00 GMT</pubDate></item>" &
                          "<item><title>Due</title><link>http://127.0.0.1/2</link></item></channel></rss>")
        ' The feed is opened by its file URI, so no network access is needed.
        Ui.Run(Sub() frm.OpenRSS(New Uri(sFeed).AbsoluteUri))
        Dim frmRSS As frmRSSViewer = frm.frmChildRSS
        Assert.Equal(BaseApp.GetString("Notizie online da") & " Notizie " & sId, Ui.Run(Function() frmRSS.Text))
        Assert.Equal({"Uno", "Due"}, Ui.Run(Function() frmRSS.grdNews.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(frmRSS.colTitolo.Index).Value)).ToArray))
        ' The link column shows the text "Apri" instead of the address.
        Assert.Equal("Apri", Ui.Run(Function() frmRSS.grdNews.Rows(0).Cells(frmRSS.colLink.Index).FormattedValue))

        Reply(DialogResult.OK)
        ' A feed that cannot be read gives one message. The open viewer survives it and keeps its
        ' two rows.
        Ui.Run(Sub() frm.OpenRSS(New Uri(sFeed & ".missing").AbsoluteUri))
        Assert.Single(lstSaid)
        Assert.False(Ui.Run(Function() frmRSS.IsDisposed))
        Assert.Equal(2, Ui.Run(Function() frmRSS.grdNews.Rows.Count))
        Ui.Run(Sub() frmRSS.Close())
    End Sub

    <Fact>
    Public Sub EditCopy_CopiesTheUNListOfTheActiveWindow()
        Dim frm As mdiMain = CleanMainWindow()
        ' NewMateria opens a single UN-search window as the active child, and the Edit menu then
        ' copies from it.
        Ui.Run(Sub() frm.NewMateria())
        Dim frmONU As frmCercaONU = Ui.Run(Function() frm.MdiChildren.OfType(Of frmCercaONU).Single())
        Ui.Run(Sub()
                   frmONU.grdONU.CI = "1203"
                   frmONU.grdONU.Filtra(True)
               End Sub)
        Reply(DialogResult.OK)
        Ui.Run(Sub()
                   ' Raising DropDownShow first lets the Edit menu set up its items for the active
                   ' window before Copy is clicked.
                   Raise(frm.mnuEdit, "DropDownShow", EventArgs.Empty)
                   frm.mnuEditCopy.PerformClick()
               End Sub)
        Assert.Equal(BaseApp.GetString("Righe copiate negli appunti."), lstSaid.Single())
        Assert.Contains("1203", Ui.Run(Function() Clipboard.GetText()))

        ' An empty list copies nothing; more than 10 rows are refused.
        For Each sCI As String In {"0000", ""}
            Ui.Run(Sub()
                       frmONU.grdONU.CI = sCI
                       frmONU.grdONU.Filtra(True)
                   End Sub)
            Reply(DialogResult.OK)
            Ui.Run(Sub() frm.mnuEditCopy.PerformClick())
        Next
        Assert.Equal({BaseApp.GetString("Righe copiate negli appunti."), BaseApp.GetString("Nessuna riga da copiare."),
                      BaseApp.GetString("Ci sono più di 10 righe: restringi la ricerca prima di copiare.")}, lstSaid)
        Ui.Run(Sub() frmONU.Close())
    End Sub

    <Fact>
    Public Sub Hints_ShowTheLabelsWindowTextInTheNavigationBar_AndTheStatusInTheStatusBar()
        Dim frm As mdiMain = CleanMainWindow()
        ' Opening the labels window fills the navigation bar's help box with that window's hint
        ' text.
        Ui.Run(Sub() frm.OpenETI())
        Dim dsStrings As New DataSet
        dsStrings.ReadXml(Path.Combine(Path.GetDirectoryName(GetType(mdiMain).Assembly.Location), "Resources", "XML", "Strings.it.xml"))
        ' The expected hint is the Rtf text stored under the key RTF_frmEti_Load in the Italian
        ' strings file.
        Dim sRtf As String = CStr(dsStrings.Tables("Help").Select("Key = 'RTF_frmEti_Load'").Single()("Rtf"))
        Dim sExpected As String = Ui.Run(Function()
                                             ' A throwaway RichTextBox converts the RTF to the
                                             ' plain text that the help box displays.
                                             Using rtf As New RichTextBox With {.Rtf = sRtf}
                                                 Return rtf.Text
                                             End Using
                                         End Function)
        Dim rtfHelp As RichTextBox = DirectCast(Field(frm.Navibar, "rtfHelp1"), RichTextBox)
        Assert.Equal(sExpected, Ui.Run(Function() rtfHelp.Text))
        ' The expected text must not be empty, otherwise the equality above would prove nothing.
        Assert.NotEqual(String.Empty, sExpected)

        Dim g As Guid = NewSheet("CER", "Stato " & sId, Settings.AziendaCorrenteGUID, "150110")
        Ui.Run(Sub() frm.OpenScheda(g))
        ' After a sheet opens, the status bar reports that the document was loaded.
        Assert.Equal(BaseApp.GetString("Documento ricaricato correttamente."), Ui.Run(Function() frm.labInfo.Text))
        Ui.Run(Sub() frm.mnuWinCloseAll.PerformClick())
    End Sub
#End Region

#Region "Rules"
    <Fact>
    Public Sub ArchiveFilter_FollowsTheModeAndTheKindOfSearchText()
        Dim frm As mdiMain = CleanMainWindow()
        ' A fresh company isolates the counts below from sheets created by other tests.
        Dim co = NewCompany("Ditta"), gAz As Guid = co.GUID, sAz As String = co.Name
        NewSheet("CER", "rif. T1", gAz, "150110", dtDoc:=#3/4/2020 10:30:00 AM#)
        NewSheet("CER", "Ref. T2", gAz)
        NewSheet("ONU", "Benzina", gAz, sONU:="1203", sONUDS:="BENZINA")
        NewSheet("CEX", "Cestinato", gAz, "150110")
        NewSheet("ON$", "Bozza", gAz, sONU:="1203")
        Dim gEse As Guid = Guid.NewGuid()
        ' A calculation header and one row belonging to it are inserted directly, with the row
        ' linked to the header by GUIDP_Testata.
        fx.Query("INSERT INTO docEsenzione (GUID, GUIDP_Azienda, CI, Stato, dtCreazione) VALUES (@p0, @p1, 'Calcolo', 'ESE', @p2)", gEse, gAz, Now)
        fx.Query("INSERT INTO docEsenzione (GUID, GUIDP_Testata, GUIDP_Azienda, CI, Stato, ONU, dtCreazione) VALUES (@p0, @p1, @p2, 'Riga', 'ROW', '1202', @p3)", Guid.NewGuid(), gEse, gAz, Now)
        fx.Query("INSERT INTO docRicerca (GUID, GUIDP_Azienda, CI, Stato, dtDoc) VALUES (@p0, @p1, 'Classe', 'CLA', @p2)", Guid.NewGuid(), gAz, Now)

        Dim frmArc As frmArchivio = frm.frmChildMioArchivio
        ' Runs ManageDocuments for the test company, then checks the window title and the row
        ' count together as one tuple.
        Dim check = Sub(enMode As enFilterMode, sText As String, sTitle As String, iRows As Integer)
                        Ui.Run(Sub() frm.ManageDocuments(enMode, sText, gAz, sAz))
                        Assert.Equal(("Archivio - " & sTitle, iRows), Ui.Run(Function() (frmArc.Text, frmArc.grdDoc.grdList.RowCount)))
                    End Sub
        check(enFilterMode.Tutti, "", "Tutti i documenti dell'azienda " & sAz, 5)
        check(enFilterMode.cnDocumento, "", "Tutti i documenti dell'azienda " & sAz, 3)
        check(enFilterMode.cnCalcolo, "", "Calcoli esenzione dell'azienda " & sAz, 2)
        check(enFilterMode.cnClassificazione, "", "Classificazioni rifiuto dell'azienda " & sAz, 1)
        check(enFilterMode.cnDeleted, "", "Cestino dell'azienda " & sAz, 1)
        check(enFilterMode.Guasti, "", "Tutti i documenti dell'azienda " & sAz, 1)
        ' The kind of text decides the filter. "1203" matches a UN number exactly and "120"
        ' matches its start. With a CER mode, "15011" matches the start of a code, but in the
        ' materia mode it becomes a text search. "rif. t" matches the start of a reference, "benz"
        ' any text, and "2020-03-04" a date.
        check(enFilterMode.Tutti, "1203", "Tutti i documenti dell'azienda " & sAz & " con ONU 1203", 1)
        check(enFilterMode.Tutti, "120", "Tutti i documenti dell'azienda " & sAz & " con ONU che comincia con 120", 2)
        check(enFilterMode.cnRifiuto, "15011", "Tremcards rifiuto dell'azienda " & sAz & " con CER che comincia con 15011", 1)
        check(enFilterMode.cnMateria, "15011", "Tremcards materia dell'azienda " & sAz & " che contengono il testo 15011", 0)
        check(enFilterMode.Tutti, "rif. t", "Tutti i documenti dell'azienda " & sAz & " il cui riferimento comincia con rif. t", 1)
        check(enFilterMode.Tutti, "benz", "Tutti i documenti dell'azienda " & sAz & " che contengono il testo benz", 1)
        check(enFilterMode.Tutti, "2020-03-04", "Tutti i documenti dell'azienda " & sAz & " in data 2020-03-04", 1)
        ' In English the sheets are named "Ref. n": that prefix is a reference too.
        Try
            ' In English the prefix "ref." is read as a reference too. The Finally block switches
            ' the language back to Italian even if the assertion fails.
            Ui.Run(Sub() BaseApp.Localisation = "en")
            Ui.Run(Sub() frm.ManageDocuments(enFilterMode.Tutti, "ref. t", gAz, sAz))
            Assert.Equal(("Archive - All documents of company " & sAz & " whose reference starts with ref. t", 1), Ui.Run(Function() (frmArc.Text, frmArc.grdDoc.grdList.RowCount)))
        Finally
            Ui.Run(Sub() BaseApp.Localisation = "it")
        End Try
    End Sub

    <Fact>
    Public Sub Restore_CancelMidwayWritesNothing_AndABadFileIsReported()
        Dim frm As mdiMain = CleanMainWindow()
        Dim gSheet As Guid = NewSheet("CER", "Annulla " & sId, Settings.AziendaCorrenteGUID, "150110")
        Dim sFile As String = Path.Combine(fx.DataFolder, "cancel-" & sId & ".xml")
        ' The file is built from the real row with its reference changed, plus a new row with a
        ' fresh GUID, and written with its schema.
        Dim dt As DataTable = fx.Query("SELECT * FROM docScheda WHERE GUID = @p0", gSheet)
        dt.TableName = "docScheda"
        dt.Rows(0)("CI") = "Dal file " & sId
        Dim dr As DataRow = dt.NewRow
        dr("GUID") = Guid.NewGuid()
        dr("CI") = "Nuovo " & sId
        dt.Rows.Add(dr)
        Dim ds As New DataSet("adrfuDataSet")
        ds.Tables.Add(dt)
        ds.WriteXml(sFile, XmlWriteMode.WriteSchema)

        ' No, then Cancel at the record already there: neither the change nor the new record is written.
        ChooseFile(frm.comOpenDB, sFile)
        ' The answers are No, then Cancel at the existing record, then OK on the closing message.
        Reply(DialogResult.No)
        Reply(DialogResult.Cancel)
        Reply(DialogResult.OK)
        Ui.Run(Sub() frm.mnuFileRestore.PerformClick())
        Assert.Equal("Annulla " & sId, fx.Query("SELECT CI FROM docScheda WHERE GUID = @p0", gSheet).Rows(0)(0))
        ' Cancelling midway writes neither the changed record nor the new one.
        Assert.Equal(0, fx.Query("SELECT COUNT(*) FROM docScheda WHERE CI = @p0", "Nuovo " & sId).Rows(0)(0))
        Assert.Equal(BaseApp.GetString("Importazione annullata."), lstSaid.Last())

        ' Yes overwrites without asking.
        lstSaid.Clear()
        ChooseFile(frm.comOpenDB, sFile)
        ' Answering Yes at the start overwrites the record and adds the new one with no further
        ' question. Only two messages appear.
        Reply(DialogResult.Yes)
        Reply(DialogResult.OK)
        Ui.Run(Sub() frm.mnuFileRestore.PerformClick())
        Assert.Equal("Dal file " & sId, fx.Query("SELECT CI FROM docScheda WHERE GUID = @p0", gSheet).Rows(0)(0))
        Assert.Equal(1, fx.Query("SELECT COUNT(*) FROM docScheda WHERE CI = @p0", "Nuovo " & sId).Rows(0)(0))
        Assert.Equal(2, lstSaid.Count)

        ' A file that is not a data file: error message, nothing written.
        lstSaid.Clear()
        ' The same path now holds plain text. The last message must name the file, and the earlier
        ' answers go unused.
        File.WriteAllText(sFile, "not xml")
        ChooseFile(frm.comOpenDB, sFile)
        Reply(DialogResult.Yes)
        Reply(DialogResult.OK)
        Ui.Run(Sub() frm.mnuFileRestore.PerformClick())
        Assert.Contains(sFile, lstSaid.Last())
    End Sub
#End Region

End Class
