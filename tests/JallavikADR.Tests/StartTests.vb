Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Threading.Tasks
Imports Jallavik.Framework.Data
Imports Jallavik.Framework.Security
Imports Microsoft.Win32

''' <summary>The start-up step that TestApp leaves out: the licence check.</summary>
Public Class StartApp
    Inherits TestApp

    ''' <summary>
    ''' Lets a test call proActivation directly and see its answer on its own, apart from the rest
    ''' of the start-up, where the licence check's answer decides whether start-up goes on.
    ''' </summary>
    Public Function Activation() As Boolean
        Return proActivation()
    End Function
End Class

''' <summary>Start-up, connection, licence, database version, login, console mode, language,
''' exit, database backup/restore, the main window's framework callbacks, the Bridge helpers.</summary>
<Collection("App")>
Public Class StartTests
    Inherits WindowTests

    ''' <summary>
    ''' The fixture is shared by every test in the "App" collection, so each test here puts back
    ''' whatever fixture state it changes, mostly in Finally blocks.
    ''' </summary>
    Public Sub New(fx As AppFixture)
        MyBase.New(fx)
    End Sub

#Region " Helpers "
    ''' <summary>Runs act with a new application object as the current one; the fixture's is current again after.</summary>
    Private Sub WithOwnApp(act As Action(Of StartApp), Optional bSplash As Boolean = False)
        Try
            ' The app is built through Ui.Run, so any windows or controls its constructor makes
            ' belong to the UI thread that the later Ui.Run calls use.
            act(Ui.Run(Function() New StartApp With {.ShowSplashScreen = bSplash}))
        Finally
            ' The splash is closed even when act failed, so a leftover borderless window cannot be
            ' taken by SplashText or WaitForm in a later test.
            Ui.Run(Sub() Jallavik.Framework.UI.SplashScreen.SplashScreen.CloseForm())
            ' Writes the private shared field oCurrent by reflection, so that BaseApp.Current
            ' points at the fixture's app again; the field name must match BaseApp's, or GetField
            ' returns Nothing and this line throws a NullReferenceException.
            GetType(BaseApp).GetField("oCurrent", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, fx.App)
        End Try
    End Sub

    ''' <summary>The start-up steps as the fixture runs them (licence object created, its answer not asked).</summary>
    Private Shared Sub StartSteps(app As StartApp)
        ' OrElse means Connect runs only after Init succeeded; either failure ends the test at
        ' once instead of letting later steps run without a connection.
        If Not app.Init() OrElse Not app.Connect() Then Throw New Exception("start-up failed")
        ' The licence object is created here in place of the activation dialog, so start-up never
        ' asks for the licence check's answer.
        app.TasteSpicy = clSpicyFactory.Create("ADR.02.150200.DSK")
        If Not app.RunUpdates() Then Throw New Exception("database version refused")
    End Sub

    ''' <summary>
    ''' Runs body on an STA thread of its own, as the program's main thread, and drive on this one, then waits for the
    ''' body to end. A second message loop cannot run inside the UI thread's (under Mono its end ends that one too);
    ''' the UI thread waits meanwhile, so that one thread alone reads the X server (Mono's X11 driver loses events
    ''' that another thread reads). drive reaches the body's windows through OnLoop and Answer.
    ''' </summary>
    Private Shared Sub RunAsProgram(body As Action, drive As Action)
        ' evParked tells this thread that the UI thread is blocked inside its own queue; evDone
        ' lets it go again once the body has ended.
        Dim evParked As New ManualResetEvent(False), evDone As New ManualResetEvent(False)
        ' The UI thread is kept busy waiting, so it pumps no messages while the body's own message
        ' loop runs on the new thread.
        Dim tUi = Task.Run(Sub() Ui.Run(Sub()
                                            evParked.Set()
                                            evDone.WaitOne()
                                        End Sub))
        ' The body starts only after the UI thread is parked, so the two threads never pump
        ' messages at the same time.
        evParked.WaitOne()
        ' An exception cannot cross threads, so the body's is kept here and thrown again on this
        ' thread after the UI thread is released.
        Dim exBody As Exception = Nothing
        Dim th As New Thread(Sub()
                                 Try
                                     body()
                                 Catch ex As Exception
                                     exBody = ex
                                 End Try
                             End Sub) With {.IsBackground = True}
        ' SetApartmentState must come before Start, and a WinForms message loop with modal dialogs
        ' needs an STA thread.
        th.SetApartmentState(ApartmentState.STA)
        Try
            th.Start()
            ' drive runs on this thread while the body runs, and it steers the body's windows only
            ' through Invoke and BeginInvoke.
            drive()
            ' Waits 20000 ms at most; the thread is a background one, so if it hangs it does not
            ' keep the test process alive.
            Assert.True(th.Join(20000), "the program's thread did not end")
        Finally
            ' Released in Finally so a failing drive or a join timeout cannot leave the UI thread
            ' parked, which would block every later Ui.Run.
            evDone.Set()
            tUi.Wait()
        End Try
        ' The body's failure is reported only after the UI thread is free; the original exception
        ' stays as the inner exception.
        If exBody IsNot Nothing Then Throw New Exception(exBody.Message, exBody)
    End Sub

    ''' <summary>fn run on the thread of frm, a window of RunAsProgram's body.</summary>
    Private Shared Function OnLoop(Of T)(frm As Form, fn As Func(Of T)) As T
        ' Control.Invoke runs fn on the window's thread and blocks until it returns, so reading a
        ' control's property this way is not a cross-thread access.
        Return CType(frm.Invoke(fn), T)
    End Function

    ''' <summary>Waits (up to 20 s) for a visible window that meets cond.</summary>
    Private Shared Function WaitForm(cond As Func(Of Form, Boolean)) As Form
        ' 200 tries 100 ms apart give the 20 seconds.
        For i As Integer = 1 To 200
            Try
                ' ToArray takes a snapshot, but another thread can still open or close a window
                ' during the copy; that InvalidOperationException is caught and the search is
                ' tried again on the next round.
                Dim frm = Application.OpenForms.Cast(Of Form).ToArray.FirstOrDefault(Function(f) f.Visible AndAlso cond(f))
                If frm IsNot Nothing Then Return frm
            Catch ex As InvalidOperationException ' the list changed meanwhile
            End Try
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("no such window")
    End Function

    ''' <summary>Waits for the modal window of RunAsProgram's body, runs handler on it there, waits till it is gone.</summary>
    Private Shared Sub Answer(handler As Action(Of Form))
        ' The first visible modal window is taken, so only one modal window should be open when
        ' Answer is called.
        Dim frm = WaitForm(Function(f) f.Modal)
        ' BeginInvoke rather than Invoke: the handler usually closes the modal window, and this
        ' thread must stay free to watch for that.
        frm.BeginInvoke(New MethodInvoker(Sub() handler(frm)))
        ' Polls Visible every 100 ms for up to 20 s, the same limit as WaitForm.
        For i As Integer = 1 To 200
            If Not frm.Visible Then Exit Sub
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("the modal window stays open")
    End Sub

    Private Shared Function MainWindows() As mdiMain()
        ' Tests take this list before start-up, so the main windows that already exist (the
        ' fixture's among them) are not taken for the new one.
        Return Application.OpenForms.OfType(Of mdiMain).ToArray
    End Function

    Private Shared Function WaitMainWindow(skip As IEnumerable(Of mdiMain)) As mdiMain
        ' Any mdiMain found in skip is ignored, so a restart can also skip the main window it
        ' replaces.
        Return DirectCast(WaitForm(Function(f) TypeOf f Is mdiMain AndAlso Not skip.Contains(f)), mdiMain)
    End Function

    ''' <summary>The status line of the splash window; Nothing when none is shown.</summary>
    Private Shared Function SplashText() As String
        ' The splash is recognised as a visible borderless window that is not a main window, and
        ' its first label is read; with no such window, FirstOrDefault gives Nothing.
        Return Application.OpenForms.Cast(Of Form).ToArray.
            Where(Function(f) f.FormBorderStyle = FormBorderStyle.None AndAlso f.Visible AndAlso Not TypeOf f Is mdiMain).
            SelectMany(Function(f) f.Controls.OfType(Of Label)).Select(Function(l) l.Text).FirstOrDefault()
    End Function

    Private Function EventCount(iCode As Integer) As Integer
        ' Counts the event log rows with code iCode; tests take a count before an action and
        ' compare it after, to see that one numbered message was logged.
        Return CInt(fx.Query("SELECT COUNT(*) FROM fraEventLog WHERE Codice = @p0", iCode).Rows(0)(0))
    End Function

    Private Shared Function RegistryConnection() As String
        ' Reads the connection string under the current user's key; a missing key gives Nothing
        ' instead of an exception.
        Using key = Registry.CurrentUser.OpenSubKey("Software\Jallavik\ADRFUL")
            Return If(key Is Nothing, Nothing, CStr(key.GetValue("ConnectionString")))
        End Using
    End Function

    ''' <summary>A modal handler choosing the company named sName in frmLogin and pressing OK.</summary>
    Private Shared Function ChooseCompany(sName As String) As Action(Of Form)
        Return Sub(f)
                   Application.DoEvents() ' the list fills after the window is shown
                   Dim frmL = DirectCast(f, frmLogin)
                   ' First throws when no row has that text, so the test fails here instead of
                   ' pressing OK with another company chosen.
                   frmL.grdAziende.Items.Cast(Of ListViewItem).First(Function(it) it.Text = sName).Selected = True
                   ' Clicking OK is what closes the modal login window; Answer then sees it is no
                   ' longer visible.
                   frmL.buOk.PerformClick()
               End Sub
    End Function

#End Region

    <Fact>
    Public Sub StartUpShowsEachStepOnTheSplash_ThenTheMainWindowWithTitleAndCompany()
        ' A new company gives the login list a name the test knows in advance.
        Dim co = NewCompany("Avvio")
        Dim lstStatus As New List(Of String)
        WithOwnApp(Sub(app)
                       ' Taken before start-up so WaitMainWindow later finds only the window this
                       ' start-up creates.
                       Dim skip = MainWindows()
                       ' The body repeats the program's start-up order and reads the splash line
                       ' right after each step; the fourth line is recorded only when Login
                       ' succeeds.
                       RunAsProgram(Sub()
                                        app.Init()
                                        lstStatus.Add(SplashText())
                                        app.Connect()
                                        lstStatus.Add(SplashText())
                                        app.TasteSpicy = clSpicyFactory.Create("ADR.02.150200.DSK")
                                        app.RunUpdates()
                                        lstStatus.Add(SplashText())
                                        If app.Login() Then lstStatus.Add(SplashText())
                                        ' The loop blocks until the main window closes, which
                                        ' drive triggers with File > Exit.
                                        app.WindowsFormApplicationLoop()
                                    End Sub,
                                    Sub()
                                        ' The login window is the first modal window of this
                                        ' start-up, so drive must answer it before the main window
                                        ' can appear.
                                        Answer(ChooseCompany(co.Name))
                                        Dim frm = WaitMainWindow(skip)
                                        Assert.Equal("Jallavik ADR 3.2", OnLoop(frm, Function() frm.Text))
                                        Assert.Equal(co.Name, OnLoop(frm, Function() frm.labAzienda.Text))
                                        Assert.True(OnLoop(frm, Function() frm.labAzienda.Visible))
                                        ' Read from the test thread: by the time the main window
                                        ' is up, no splash window is left open.
                                        Assert.Null(SplashText())
                                        Assert.Equal(co.GUID, app.CurrentAziendaGuid)
                                        ' Without this Exit the message loop never ends, and
                                        ' RunAsProgram's 20 s join would fail.
                                        frm.BeginInvoke(New MethodInvoker(Sub() frm.mnuFileExit.PerformClick()))
                                    End Sub)
                   End Sub, True)
        ' One status text per step, in the order the body read them.
        Assert.Equal({"Inizializzazione dell'applicazione...", "Collegamento al database...", "Aggiornamento del database...",
                      "Scelta dell'azienda di lavoro..."}, lstStatus)
    End Sub

    <Fact>
    Public Sub LicenceCheckRefuses_AndStartUpStopsBeforeTheMainWindow()
        WithOwnApp(Sub(app)
                       Dim sSplash As String = Nothing
                       ' The handler runs on the next modal window and records the splash text
                       ' while that window is open, then closes it with OK.
                       Ui.WhenModal(Sub(f)
                                        sSplash = SplashText()
                                        f.DialogResult = DialogResult.OK
                                    End Sub)
                       Dim skip = MainWindows()
                       ' Start-up returns 0 here even though the licence check refused to go on.
                       Assert.Equal(0, Ui.Run(Function() app.StartWindowsFormApplication({})))
                       Assert.Equal("Lettura chiave NDJ...", sSplash)
                       Assert.IsType(Of Jallavik.Framework.Nduja.clNdujaGUI)(app.TasteSpicy)
                       Assert.Equal(BaseApp.GetString("ndujaWelcome"), app.TasteSpicy.Resource("WelcomeText"))
                       ' the database version check after the licence never ran, no main window came
                       Assert.Equal(0, app.EventMan.DBVersion)
                       Assert.Equal(skip, MainWindows())
                       ' the check itself answers no, whatever is asked
                       Ui.Answer(DialogResult.OK)
                       Assert.False(Ui.Run(Function() app.Activation()))
                   End Sub, True)
    End Sub

    <Fact>
    Public Sub ConnectionOptionsWindow_OkSavesTheConnectionToTheRegistry_CancelKeepsIt()
        Dim frm = fx.MainWindow()
        ' Kept so the Finally block can put back the fixture's connection.
        Dim sOld = fx.App.ConnectionMan.MyConnection.ConnectionString
        Dim sNew = sOld & ";Application Name=testa"
        Try
            Ui.WhenModal(Sub(f)
                             ' An unreachable address is typed and then cancelled, to show that
                             ' Cancel neither applies nor saves what was typed.
                             f.Controls.OfType(Of TextBox).Single.Text = "Data Source=127.0.0.1,1;Initial Catalog=none"
                             f.DialogResult = DialogResult.Cancel
                         End Sub)
            Ui.Run(Sub() frm.mnuViewPref.PerformClick())
            Assert.Equal(sOld, fx.App.ConnectionMan.MyConnection.ConnectionString)
            Assert.DoesNotContain("127.0.0.1,1;", RegistryConnection())

            Ui.WhenModal(Sub(f)
                             f.Controls.OfType(Of TextBox).Single.Text = sNew
                             ' AcceptButton is the window's OK button, so pressing it takes the
                             ' same path as a user's OK.
                             f.AcceptButton.PerformClick()
                         End Sub)
            Ui.Run(Sub() frm.mnuViewPref.PerformClick())
            ' Ui.Unused returns 0, so the queued handler was consumed, which shows the connection
            ' window really opened.
            Assert.Equal(0, Ui.Unused())
            Assert.Equal(sNew, fx.App.ConnectionMan.MyConnection.ConnectionString)
            Assert.Equal(sNew, RegistryConnection())
        Finally
            ' Put back in both the live connection and the registry, because later tests and
            ' start-ups read them.
            fx.App.ConnectionMan.MyConnection.ConnectionString = sOld
            fx.App.ConnectionMan.SaveToRegistry()
        End Try
    End Sub

    <Fact>
    Public Sub StartUpConnection_FailingSettingsShowTheConnectionWindow_CancelStops_NoSettingsUseTheServer()
        ' Port 0 makes the system choose a free port; once the listener stops, nothing answers on
        ' it, so connecting fails quickly.
        Dim lis As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        lis.Start()
        ' Connect Timeout=1 keeps the failure short, and Pooling=false stops a pooled connection
        ' from being reused.
        Dim sDead = "Data Source=127.0.0.1," & CType(lis.LocalEndpoint, Net.IPEndPoint).Port & ";Initial Catalog=adrfu;User ID=adr;Password=adr;Pooling=false;Connect Timeout=1"
        lis.Stop()
        WithOwnApp(Sub(app)
                       Try
                           ' The dead string is stored where Connect reads its settings.
                           Using key = Registry.CurrentUser.CreateSubKey("Software\Jallavik\ADRFUL")
                               key.SetValue("ConnectionString", sDead)
                           End Using
                           Dim bWindow As Boolean
                           Ui.Answer(DialogResult.OK) ' cannot connect
                           ' The second modal window is the connection window; bWindow records
                           ' that it showed the saved string before Cancel is pressed.
                           Ui.WhenModal(Sub(f)
                                            bWindow = f.Controls.OfType(Of TextBox).Single.Text = sDead
                                            f.DialogResult = DialogResult.Cancel
                                        End Sub)
                           ' Cancel makes Connect return False, and the registry value stays as it
                           ' was.
                           Assert.False(Ui.Run(Function() app.Connect()))
                           Assert.True(bWindow)
                           Assert.Equal(sDead, RegistryConnection())

                           ' Removes the whole key tree; False means no exception if it is already
                           ' gone.
                           Registry.CurrentUser.DeleteSubKeyTree("Software\Jallavik", False)
                           ' This queued answer is meant to stay unused: with no settings, Connect
                           ' opens no window and reaches the same server the fixture uses, then
                           ' saves that string.
                           Ui.Answer(DialogResult.Cancel)
                           Assert.True(Ui.Run(Function() app.Connect()))
                           Assert.Equal(1, Ui.Unused())
                           Assert.Equal(fx.App.ConnectionMan.MyConnection.ConnectionString, app.ConnectionMan.MyConnection.ConnectionString)
                           Assert.Equal(app.ConnectionMan.MyConnection.ConnectionString, RegistryConnection())
                       Finally
                           ' Writes the fixture's string back into the registry, which this test
                           ' emptied.
                           fx.App.ConnectionMan.SaveToRegistry()
                       End Try
                   End Sub)
    End Sub

    <Fact>
    Public Sub DatabaseVersion_46NoPrompt_30OffersTheUpgrade_10IsRefused()
        ' Sets the stored version of the ADRFUL row that RunUpdates checks.
        Dim SetVersion = Sub(i As Integer) fx.Query("UPDATE fraVersione SET Versione = @p0 WHERE CI = 'ADRFUL'", i)
        Try
            ' At version 46 nothing is asked, so the queued No is still unused afterwards.
            Ui.Answer(DialogResult.No)
            Assert.True(Ui.Run(Function() fx.App.RunUpdates()))
            Assert.Equal(1, Ui.Unused())

            ' At 30 the upgrade is offered: No keeps version 30 and still returns True; Yes
            ' upgrades to 46 and adds two events with code 350.
            SetVersion(30)
            Dim i350 = EventCount(350)
            Ui.Answer(DialogResult.No)
            Assert.True(Ui.Run(Function() fx.App.RunUpdates()))
            Assert.Equal(30, fx.App.EventMan.DBVersion)
            Ui.Answer(DialogResult.Yes)
            Assert.True(Ui.Run(Function() fx.App.RunUpdates()))
            Assert.Equal(0, Ui.Unused())
            Assert.Equal(i350 + 2, EventCount(350))
            Assert.Equal(46, fx.App.EventMan.DBVersion)
            Assert.Equal(46, CInt(fx.Query("SELECT Versione FROM fraVersione WHERE CI = 'ADRFUL'").Rows(0)(0)))

            ' At 10 the version is refused: one message answered OK, RunUpdates returns False, and
            ' one event with code 353 is logged.
            SetVersion(10)
            Dim i353 = EventCount(353)
            Ui.Answer(DialogResult.OK)
            Assert.False(Ui.Run(Function() fx.App.RunUpdates()))
            Assert.Equal(0, Ui.Unused())
            Assert.Equal(i353 + 1, EventCount(353))
        Finally
            ' Both the table and the in-memory version go back to 46, so later tests start at the
            ' version that asks nothing.
            SetVersion(46)
            fx.App.EventMan.DBVersion = 46
        End Try
    End Sub

    <Fact>
    Public Sub ConsoleModeGivesZeroForTheSwitchAlone_And255WithMore()
        ' The switch alone gives exit code 0; any further argument gives 255.
        Assert.Equal(0, fx.App.StartConsoleApplication({"-c"}))
        Assert.Equal(255, fx.App.StartConsoleApplication({"-c", "x"}))
    End Sub

    <Fact>
    Public Sub LanguageEnglish_IsStoredAsks110_AndTheRestartBuildsAnEnglishMainWindow()
        Dim co = NewCompany("Lingua")
        WithOwnApp(Sub(app)
                       Try
                           Dim skip = MainWindows()
                           Dim i110 = EventCount(110)
                           ' The body runs the full start-up, then the message loop, on its own
                           ' STA thread through RunAsProgram.
                           RunAsProgram(Sub()
                                            StartSteps(app)
                                            app.Login()
                                            app.WindowsFormApplicationLoop()
                                        End Sub,
                                        Sub()
                                            Answer(ChooseCompany(co.Name))
                                            Dim frmIt = WaitMainWindow(skip)
                                            ' The home window is owned by the Italian main window;
                                            ' it is kept so the test can check that the restart
                                            ' disposed it too.
                                            Dim frmHomeIt = WaitForm(Function(f) TypeOf f Is frmHome AndAlso f.Owner Is frmIt)
                                            Assert.Equal("&Esci", OnLoop(frmIt, Function() frmIt.mnuFileExit.Text))
                                            ' BeginInvoke, because the click opens a modal
                                            ' question that a blocking Invoke would wait on
                                            ' forever.
                                            frmIt.BeginInvoke(New MethodInvoker(Sub() frmIt.mnuViewLocaleEN.PerformClick()))
                                            ' Yes to the question that follows the language
                                            ' change.
                                            Answer(Sub(f) f.DialogResult = DialogResult.Yes)
                                            Assert.Equal("en", BaseApp.Localisation)
                                            Assert.Equal(i110 + 1, EventCount(110))
                                            ' The Italian window is added to skip, so only the
                                            ' rebuilt main window matches.
                                            Dim frmEn = WaitMainWindow(skip.Concat({frmIt}))
                                            Assert.True(frmIt.IsDisposed)
                                            Assert.True(frmHomeIt.IsDisposed)
                                            Assert.Equal(co.Name, OnLoop(frmEn, Function() frmEn.labAzienda.Text))
                                            Assert.Equal("E&xit", OnLoop(frmEn, Function() frmEn.mnuFileExit.Text))
                                            Assert.Equal("Waste Tremcards", OnLoop(frmEn, Function() frmEn.mnuSearchOptions.DropDownItems("mnuSearchIn1").Text))
                                            frmEn.BeginInvoke(New MethodInvoker(Sub() frmEn.mnuFileExit.PerformClick()))
                                        End Sub)
                       Finally
                           ' Set back to "it" on the UI thread, so later tests see the Italian
                           ' texts they expect.
                           Ui.Run(Sub() BaseApp.Localisation = "it")
                       End Try
                   End Sub)
    End Sub

    <Fact>
    Public Sub FileExitRaisesMustCloseCall_AndTheMainWindowCloses()
        WithOwnApp(Sub(app)
                       ' Runs the start-up steps on the UI thread without a message loop; the main
                       ' window is then created and shown directly.
                       Ui.Run(Sub() StartSteps(app))
                       Dim bCalled As Boolean
                       AddHandler app.MustCloseCall, Sub(s, e) bCalled = True
                       Dim frm = Ui.Run(Function()
                                            Dim f As New mdiMain
                                            f.Show()
                                            Return f
                                        End Function)
                       ' The click runs synchronously inside Ui.Run, so both the event and the
                       ' window's disposal have happened when it returns.
                       Ui.Run(Sub() frm.mnuFileExit.PerformClick())
                       Assert.True(bCalled)
                       Assert.True(Ui.Run(Function() frm.IsDisposed))
                   End Sub)
    End Sub

    <Fact>
    Public Sub LoginAtStartUp_ListsLiveCompanies_OkGivesTheChosenOne_CancelNone_CloseStops_SwitchedOffSkips()
        Dim co = NewCompany("Login")
        Dim coDel = NewCompany("Cancellata")
        ' The company is marked deleted, so the login list must leave it out.
        fx.Query("UPDATE Azienda SET Stato = 'DEL' WHERE GUID = @p0", coDel.GUID)
        WithOwnApp(Sub(app)
                       Ui.Run(Sub() StartSteps(app))
                       Dim lstNames As List(Of String) = Nothing
                       Ui.WhenModal(Sub(f)
                                        Application.DoEvents()
                                        ' The list is captured first, then the same handler as at
                                        ' start-up chooses the company.
                                        lstNames = DirectCast(f, frmLogin).grdAziende.Items.Cast(Of ListViewItem).Select(Function(it) it.Text).ToList
                                        ChooseCompany(co.Name)(f)
                                    End Sub)
                       Assert.True(Ui.Run(Function() app.Login()))
                       Assert.Contains(co.Name, lstNames)
                       Assert.DoesNotContain(coDel.Name, lstNames)
                       Assert.Equal(co.GUID, app.CurrentAziendaGuid)
                       Assert.Equal(co.Name, app.CurrentAziendaCI)

                       ' The Cancel button still makes Login return True, but with no company
                       ' (Guid.Empty).
                       Ui.WhenModal(Sub(f) DirectCast(f, frmLogin).buCancel.PerformClick())
                       Assert.True(Ui.Run(Function() app.Login()))
                       Assert.Equal(Guid.Empty, app.CurrentAziendaGuid)

                       Ui.Answer(DialogResult.Cancel) ' the window closed without a button
                       Assert.False(Ui.Run(Function() app.Login()))

                       Try
                           ' With this setting off, Login shows no window; the queued Cancel stays
                           ' unused and no company is chosen. The setting is shared, hence the
                           ' Finally.
                           Global.Jallavik.ADR.My.MySettings.Default.MostraFrmLogin = False
                           Ui.Answer(DialogResult.Cancel)
                           Assert.True(Ui.Run(Function() app.Login()))
                           Assert.Equal(1, Ui.Unused())
                           Assert.Equal(Guid.Empty, app.CurrentAziendaGuid)
                       Finally
                           Global.Jallavik.ADR.My.MySettings.Default.MostraFrmLogin = True
                       End Try
                   End Sub)
    End Sub

    <Fact>
    Public Sub LoginFromTheMainWindow_SetsTheCompanyInTheStatusBar_CancelHidesIt()
        Dim frm = fx.MainWindow()
        Dim co = NewCompany("Menu")
        ' The first company is kept so Finally can make it the working company again.
        Dim rSeed = fx.Query("SELECT TOP 1 GUID, RagioneSociale FROM Azienda").Rows(0)
        Try
            Ui.WhenModal(ChooseCompany(co.Name))
            Ui.Run(Sub() frm.mnuFileAziendeLogin.PerformClick())
            Assert.Equal(co.Name, Ui.Run(Function() frm.labAzienda.Text))
            Assert.True(Ui.Run(Function() frm.labAzienda.Visible))
            ' The chosen company is also stored in the settings, where a later start-up can read
            ' it.
            Assert.Equal(co.GUID, Global.Jallavik.ADR.My.MySettings.Default.AziendaCorrenteGUID)

            Ui.WhenModal(Sub(f) DirectCast(f, frmLogin).buCancel.PerformClick())
            Ui.Run(Sub() frm.mnuFileAziendeLogin.PerformClick())
            Assert.False(Ui.Run(Function() frm.labAzienda.Visible))
            Assert.Equal(Guid.Empty, Global.Jallavik.ADR.My.MySettings.Default.AziendaCorrenteGUID)
        Finally
            ' Puts the main window and settings back on the seed company for later tests.
            Ui.Run(Sub() frm.AziendaLavoro(CType(rSeed("GUID"), Guid), CStr(rSeed("RagioneSociale"))))
        End Try
    End Sub

    <Fact>
    Public Sub LoginNewAndProperties_OpenTheCompanyWindow_CancelLeavesTheCompaniesAsTheyWere()
        Dim co = NewCompany("Proprieta")
        Dim iCompanies = CInt(fx.Query("SELECT COUNT(*) FROM Azienda").Rows(0)(0))
        ' Shown modeless so the test can press its toolbar buttons; DoEvents lets the company list
        ' fill before the window is used.
        Dim frmL = Ui.Run(Function()
                              Dim f As New frmLogin
                              f.Show()
                              Application.DoEvents()
                              Return f
                          End Function)
        Try
            Dim drNew As DataRow = Nothing, sStato As String = Nothing
            Ui.WhenModal(Sub(f)
                             ' Inside the company window, the grid's current row is the new
                             ' company row; after Cancel it is Detached and the company count is
                             ' unchanged.
                             drNew = frmL.grdAziende.ObjectToDataRow(frmL.grdAziende.BindingSourceInstance.Current)
                             sStato = CStr(drNew("Stato"))
                             f.DialogResult = DialogResult.Cancel
                         End Sub)
            Ui.Run(Sub() frmL.tbrNew.PerformClick())
            Assert.Equal(0, Ui.Unused())
            Assert.Equal("INU", sStato)
            Assert.Equal(DataRowState.Detached, drNew.RowState)
            Assert.Equal(iCompanies, CInt(fx.Query("SELECT COUNT(*) FROM Azienda").Rows(0)(0)))

            Ui.Run(Sub()
                       Application.DoEvents()
                       ' Selecting a row enables Properties and changes the OK text to "Usa " plus
                       ' the name.
                       frmL.grdAziende.Items.Cast(Of ListViewItem).First(Function(it) it.Text = co.Name).Selected = True
                   End Sub)
            Assert.True(Ui.Run(Function() frmL.tbrPro.Enabled))
            Assert.Equal("Usa " & co.Name, Ui.Run(Function() frmL.buOk.Text))
            Dim oShown As Object = Nothing
            Ui.WhenModal(Sub(f)
                             ' The properties window got a data source; Cancel leaves the stored
                             ' name unchanged.
                             oShown = DirectCast(f, frmProAzienda).DataSource
                             f.DialogResult = DialogResult.Cancel
                         End Sub)
            Ui.Run(Sub() frmL.tbrPro.PerformClick())
            Assert.NotNull(oShown)
            Assert.Equal(co.Name, fx.Query("SELECT RagioneSociale FROM Azienda WHERE GUID = @p0", co.GUID).Rows(0)(0))
        Finally
            ' Disposed on the UI thread, the thread that created the window.
            Ui.Run(Sub() frmL.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub BackupAndRestoreThroughClRANU_BringTheDatabaseBack_ErrorsAreReported()
        Dim frm = fx.MainWindow()
        ' A unique name, so repeated runs never restore an older file.
        Dim sFile = Path.Combine(fx.DataFolder, "adr-" & Guid.NewGuid.ToString("N") & ".bak")
        Dim coKept = NewCompany("Salvata")
        Dim i141 = EventCount(141)
        Ui.Answer(DialogResult.Yes) ' 139: the windows will close
        Ui.Answer(DialogResult.OK)  ' 141: done
        Assert.True(Ui.Run(Function() frm.BackupDB(sFile)))
        Assert.Equal(0, Ui.Unused())
        Assert.True(File.Exists(sFile))
        Assert.Equal(i141 + 1, EventCount(141))

        ' This company is created after the backup, so restoring that backup must remove it.
        Dim coLost = NewCompany("Persa")
        Ui.Answer(DialogResult.Yes)
        ' Sets the file that the open dialog will hand to RestoreDB.
        ChooseFile(frm.comOpenDB, sFile)
        Ui.Answer(DialogResult.OK)  ' 151: done
        Ui.Run(Sub() frm.RestoreDB())
        Assert.Equal(0, Ui.Unused())
        Assert.Equal(1, fx.Query("SELECT COUNT(*) FROM Azienda WHERE GUID = @p0", coKept.GUID).Rows(0)(0))
        Assert.Equal(0, fx.Query("SELECT COUNT(*) FROM Azienda WHERE GUID = @p0", coLost.GUID).Rows(0)(0))
        Dim i150 = EventCount(150), i151 = EventCount(151)
        ' A text file is not a backup: the restore fails, logging one 150 and no 151.
        File.WriteAllText(sFile & ".txt", "not a backup")
        Ui.Answer(DialogResult.Yes)
        ChooseFile(frm.comOpenDB, sFile & ".txt")
        Ui.Answer(DialogResult.OK)  ' 150: failed
        Ui.Run(Sub() frm.RestoreDB())
        Assert.Equal(0, Ui.Unused())
        Assert.Equal({i150 + 1, i151}, {EventCount(150), EventCount(151)})

        Dim i140 = EventCount(140)
        Ui.Answer(DialogResult.Yes)
        Ui.Answer(DialogResult.OK)  ' 140: failed
        ' The folder does not exist, so the backup fails, returns False and logs one 140.
        Assert.False(Ui.Run(Function() frm.BackupDB(Path.Combine(fx.DataFolder, "none", "x.bak"))))
        Assert.Equal(0, Ui.Unused())
        Assert.Equal(i140 + 1, EventCount(140))

        ' No at the first question returns True but writes no file.
        Ui.Answer(DialogResult.No)
        Assert.True(Ui.Run(Function() frm.BackupDB(sFile & ".2")))
        Assert.False(File.Exists(sFile & ".2"))
    End Sub

    <Fact>
    Public Sub FrameworkCallbacks_WorkingCompany_StatusText()
        Dim frm = fx.MainWindow()
        Dim co = NewCompany("Callback")
        Dim rSeed = fx.Query("SELECT TOP 1 GUID, RagioneSociale FROM Azienda").Rows(0)
        Try
            ' Called through the interface, as the framework calls it.
            Dim ind As IAppWinIndication = frm
            Ui.Run(Sub() ind.AziendaLavoro(co.GUID, co.Name))
            Assert.Equal(co.Name, Ui.Run(Function() frm.labAzienda.Text))
            Assert.Equal(co.Name, Global.Jallavik.ADR.My.MySettings.Default.AziendaCorrenteCI)
            ' An empty GUID hides the company label and stores "<senzanome>" in the settings.
            Ui.Run(Sub() ind.AziendaLavoro(Guid.Empty, Nothing))
            Assert.False(Ui.Run(Function() frm.labAzienda.Visible))
            Assert.Equal("<senzanome>", Global.Jallavik.ADR.My.MySettings.Default.AziendaCorrenteCI)

            ' Only the "bar" target writes the status line; "rtf" leaves it as it was.
            Ui.Run(Sub() BaseApp.Current.Indicate("bar", "Pronto per il test"))
            Assert.Equal("Pronto per il test", Ui.Run(Function() frm.labInfo.Text))
            Ui.Run(Sub() BaseApp.Current.Indicate("rtf", "altro"))
            Assert.Equal("Pronto per il test", Ui.Run(Function() frm.labInfo.Text))

        Finally
            ' Puts back the seed company for the tests that follow.
            Ui.Run(Sub() frm.AziendaLavoro(CType(rSeed("GUID"), Guid), CStr(rSeed("RagioneSociale"))))
        End Try
    End Sub

    <Fact>
    Public Sub BridgeHelpers_StylesheetsWithTheSystemFont_PrivacyNotice_ForcedUpdateCheck()
        ' Checked only when the major OS version is above 5; there each stylesheet has Verdana
        ' replaced by the system message-box font.
        If Environment.OSVersion.Version.Major > 5 Then
            Assert.Equal(BaseApp.GetString("StileRiepilogo").Replace("Verdana", SystemFonts.MessageBoxFont.Name), Bridge.Stylesheet)
            Assert.Equal(BaseApp.GetString("nduja").Replace("Verdana", SystemFonts.MessageBoxFont.Name), Bridge.StyleSheetNduja)
        End If
        Dim sInfo As String = Nothing
        Ui.WhenModal(Sub(f)
                         ' The privacy text is read from the window's single text box before it is
                         ' closed with OK.
                         sInfo = f.Controls.OfType(Of TextBox).Single.Text
                         f.DialogResult = DialogResult.OK
                     End Sub)
        Ui.Run(Sub() Bridge.ShowPrivacy())
        Assert.Equal(0, Ui.Unused())
        Assert.StartsWith("Informativa sulla privacy", sInfo)

        Ui.Answer(DialogResult.OK) ' nothing newer
        Ui.Run(Sub() Bridge.CheckUpdates())
        Assert.Equal(0, Ui.Unused())
        ' With nothing newer found, the updater's state ends as UpToDate.
        Assert.Equal(Jallavik.Framework.AutoUpdater.Core.enDownloaderState.UpToDate, fx.App.TasteSpicy.AutoUpdater.State)
    End Sub
End Class
