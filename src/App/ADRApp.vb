' Drives the startup and lifetime of a Windows Forms desktop application built on BaseApp, and
' supplies the theme manager it uses. StartWindowsFormApplication runs a fixed chain: proInit sets
' culture, locale data, splash screen and theme; proConnect picks and tests a SQL CE database
' connection; proActivation checks the licence object kept in TasteSpicy; RunUpdates checks and
' optionally upgrades the database schema; Login picks the working company; then
' WindowsFormApplicationLoop runs the main form. Each step must succeed before the next one runs.
' The company chosen by Login is kept in two fields that the main form reads on its first start.
Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Core
Imports Jallavik.Framework.Core.Extensions
Imports Jallavik.Framework.Data
Imports Jallavik.Framework.EntityFramework
Imports Jallavik.Framework.Security
Imports Jallavik.Framework.Wasabi
Imports Jallavik.Framework.UI
Imports Jallavik.Framework.UI.Html
Imports Jallavik.Framework.UI.EasyRender
Imports Jallavik.Framework.UI.SplashScreen
Imports Jallavik.Framework.Core.Events

Public Class ADRApp
    Inherits BaseApp
    ''' <summary>
    ''' Every splash-screen call below is guarded by this flag, so setting it to False before
    ''' startup runs the same chain with no splash output.
    ''' </summary>
    Private boShowSplashScreen As Boolean = True
    ''' <summary>
    ''' Working company chosen at login. Guid.Empty together with an empty CI means no company was
    ''' chosen, because the login form was skipped or closed through its button.
    ''' </summary>
    Private gCurrentAziendaGuid As Guid
    Private sCurrentAziendaCI As String
    ''' <summary>
    ''' Cache for LocalReportDataSource, filled on first access.
    ''' </summary>
    Private dsLocalReportDataSource As DataSet = Nothing

#Region "Variables Properties"
    Public Property ShowSplashScreen() As Boolean
        Get
            Return boShowSplashScreen
        End Get
        Set(ByVal value As Boolean)
            boShowSplashScreen = value
        End Set
    End Property
    Public ReadOnly Property CurrentAziendaGuid() As Guid
        Get
            Return gCurrentAziendaGuid
        End Get
    End Property
    Public ReadOnly Property CurrentAziendaCI() As String
        Get
            Return sCurrentAziendaCI
        End Get
    End Property
    Public ReadOnly Property LocalReportDataSource() As DataSet
        Get
            ' Loads the XML once, on first access. The DataSet is created before ReadXml, so if
            ' reading fails the error is only logged. The field then keeps the new, possibly
            ' partly filled set, and later calls return it without reading again.
            If dsLocalReportDataSource Is Nothing Then
                Try
                    dsLocalReportDataSource = New DataSet("LocalReport")
                    dsLocalReportDataSource.ReadXml(My.Application.Info.DirectoryPath & "\Resources\XML\LocalReport.xml")
                Catch ex As Exception
                    GlobalLogger.Append(ex)
                End Try
            End If
            Return dsLocalReportDataSource
        End Get
    End Property
#End Region
#Region "Setta caratteristiche del programma"
    Public Overrides ReadOnly Property WindowsTitle() As String
        Get
            ' With iRelease fixed at 0, the Else branch builds the title from the major and minor
            ' version. For example, version 2.5 gives PublicName followed by " 2.5", and " BETA"
            ' is appended when BetaPubblica is set.
            Dim sToRet As String = String.Empty
            Dim iRelease As Integer = 0
            With My.Application.Info
                If iRelease <> 0 Then
                    sToRet = PublicName & " " & .Version.Major
                Else
                    sToRet = PublicName & " " & .Version.Major & "." & .Version.Minor
                End If
                If BetaPubblica Then sToRet &= " BETA"
                Return sToRet
            End With
        End Get
    End Property
    Public Overrides ReadOnly Property ProductInternalCode() As String
        Get
            Return "ADRFUL"
        End Get
    End Property
    ''' <summary>
    ''' Returns the same code for every database version passed in.
    ''' </summary>
    Public Overrides ReadOnly Property DatabaseInternalCode(iDatabaseVersion As Integer) As String
        Get
            Return "ADRFUL"
        End Get
    End Property
#End Region
#Region "Setta ThemeManager default"
    Private cThemeMan As ThemeManager

    Public Overrides ReadOnly Property ThemeMan As ThemeManager
        Get
            ' Created on first access; the same instance is returned afterwards.
            If cThemeMan Is Nothing Then
                cThemeMan = New ADRThemeManager
            End If
            Return cThemeMan
        End Get
    End Property
#End Region
#Region "Gestione Avvio Programma"
    Public Overrides Function StartWindowsFormApplication(ByVal args() As String) As Integer
        ' Each step returns False on failure and stops the chain. Return Nothing in an Integer
        ' function yields 0, which is the same value returned when the chain runs to the end.
        EventMan.UseFrameworkUsers = False
        If proInit() = False Then
            Return Nothing
        Else
            If proConnect() = False Then
                Return Nothing
            Else
                If proActivation() = False Then
                    Return Nothing
                Else
                    ' The company fields are reset before Login, so a skipped login leaves them
                    ' empty. The main loop starts only when both RunUpdates and Login return True.
                    If RunUpdates() Then
                        gCurrentAziendaGuid = Guid.Empty
                        sCurrentAziendaCI = String.Empty
                        If Login() Then
                            WindowsFormApplicationLoop()
                        End If
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' The empty body never runs: DllImport binds this declaration to the native kernel32 function.
    ''' That function gives this GUI process a console, so Console output becomes visible.
    ''' </summary>
    <Runtime.InteropServices.DllImport("kernel32.dll")> _
    Public Shared Function AllocConsole() As Boolean
        ' Alloca una console da usare per flushare in output a side
    End Function
    Public Overrides Function StartConsoleApplication(ByVal args() As String) As Integer
        Dim iToRet As Integer = 0
        AllocConsole()
        Console.Title = Me.WindowsTitle
        Console.WriteLine("Supported command-line parameters:")
        Console.WriteLine("  -c      starts in console mode and shows this help (must be first parameter!)")
        Console.WriteLine("  -C      same as -c but wait the user")
        ' The exit code is 0 when only the mode switch is passed and 255 when any further argument
        ' follows. args(0) is read as the switch: -C, ending in an uppercase C, waits for a key,
        ' while -c does not.
        If args.Length > 1 Then iToRet = 255
        If args(0).EndsWith("C") Then
            Console.WriteLine("Press any key to finish")
            Console.ReadKey(True)
        End If
        Return iToRet
    End Function

    Public Overrides Function WindowsFormApplicationLoop() As Boolean
        Dim boToRet As Boolean = True
        Dim frm As New mdiMain
        ' The thread-safe call helper and the event manager must point at the form that is
        ' currently running. On a restart, both are reassigned to the new form.
        clThreadSafeCalls.MainForm = frm
        EventMan.OwnerForm = frm
        frm.AziendaLavoro(CurrentAziendaGuid, CurrentAziendaCI)

        ' A licence object that is also a message filter is hooked into the message pump. Any
        ' other non-null object checks for updates once, here.
        If Me.TasteSpicy IsNot Nothing AndAlso TypeOf Me.TasteSpicy Is IMessageFilter Then
            Application.AddMessageFilter(TasteSpicy)
        ElseIf Me.TasteSpicy IsNot Nothing Then
            TasteSpicy.CheckUpdates()
        End If

        ' Runs the main form at least once. After each run, temporary files are cleaned and
        ' settings are saved, and the loop repeats only if RunAgain was set while the form ran.
        Do
            ' Restart ------------------------------------------------------------
            If RunAgain Then
                ' On a restart, the culture and locale strings are reloaded and the old form is
                ' closed. A new maximised form then opens with the company stored in My.Settings,
                ' not the one chosen at Login.
                My.Application.ChangeUICulture(Localisation)

                LocaleDataSet.Clear()
                LocaleDataSet.ReadXml(My.Application.Info.DirectoryPath & "\Resources\XML\" & GetString("LocalDataSet.XML"))
                If frm IsNot Nothing Then frm.Close() : frm = Nothing
                RunAgain = False
                frm = New mdiMain
                frm.WindowState = FormWindowState.Maximized
                frm.AziendaLavoro(My.Settings.AziendaCorrenteGUID, My.Settings.AziendaCorrenteCI)
                clThreadSafeCalls.MainForm = frm
                EventMan.OwnerForm = frm
            End If
            Application.Run(frm)
            TempFiles.Clean()
            My.Settings.Save()
        Loop While RunAgain
        ' After the last run, the updater launcher is stopped if it reports NeedClose, the exit
        ' message is generated and the app disposes itself. The function always returns True.
        If TasteSpicy IsNot Nothing AndAlso TasteSpicy.AutoUpdater IsNot Nothing AndAlso TasteSpicy.AutoUpdater.Launcher.NeedClose Then
            TasteSpicy.AutoUpdater.Launcher.LauncherKill()
        End If
        EventMan.GenerateExitMessage()

        Dispose()
        Return boToRet
    End Function
    Public Overridable Function RunUpdates() As Boolean

        If ShowSplashScreen Then
            SplashScreen.SetStatus(GetString("Aggiornamento del database..."))
        End If

        ' A version of 0 is treated as unreadable and anything below 17 as too old; both show
        ' message 353 and end startup. From 17 to 45, message 350 asks the user; on Yes the fixer
        ' runs in a progress dialog and the version is read again. Example: at version 30, if the
        ' user answers No, the function still returns True and startup continues.
        EventMan.DBVersionRequired = 46
        Dim clFix As New AutoUpdater.clAutoFixer
        clFix.ConnectionString = ConnectionMan.MyConnection.ConnectionString
        EventMan.DBVersion = clFix.RevisionCheck(ProductInternalCode)
        If EventMan.DBVersion = 0 Then
            If EventMan.Generate(353) Then EventMan.Display()
            Return False
        End If

        If EventMan.DBVersion < 17 Then
            If EventMan.Generate(353) Then EventMan.Display()
            Return False
        End If


        ' Controllo DB Version, autoAjornV02
        If EventMan.DBVersion < EventMan.DBVersionRequired Then
            If EventMan.Generate(350) Then
                If EventMan.Display() = Core.Log.enMsgBoxResult.Yes Then
                    Dim frm As New AutoUpdater.frmFixProgress
                    frm.AutoFixer = clFix
                    frm.ShowDialog()
                    EventMan.DBVersion = clFix.RevisionCheck()
                End If
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns True in three cases: MostraFrmLogin is off (no company is set), the form returns OK
    ''' (its company is kept), or the form closes otherwise but reports ButtonClicked (no company is
    ''' set). Any other close returns False and ends startup.
    ''' </summary>
    Public Overridable Function Login() As Boolean
        Dim boToRet As Boolean = True
        If ShowSplashScreen Then
            SplashScreen.SetStatus(GetString("Scelta dell'azienda di lavoro..."))
        End If
        If My.Settings.MostraFrmLogin = False Then
            gCurrentAziendaGuid = Guid.Empty
            sCurrentAziendaCI = String.Empty
            Return True
        End If
        Dim frm As New frmLogin
        If frm.ShowDialog = DialogResult.OK Then
            gCurrentAziendaGuid = frm.AziendaGUID
            sCurrentAziendaCI = frm.AziendaCI
            Return True
        End If
        ' gestione Annulla
        If frm.ButtonClicked Then
            gCurrentAziendaGuid = Guid.Empty
            sCurrentAziendaCI = String.Empty
            Return True
        End If
        Return False
    End Function
#End Region
#Region "Inizializzazione Programma"
    Protected Overridable Function proInit() As Boolean
        Dim fRet As Boolean = False
        ' The icon manager is registered first because the splash screen below takes its image
        ' from it.
        Dim iconMan As New Jallavik.ADR.Icons.clIconManager
        Jallavik.Framework.UI.Icons.absIconManager.Current = iconMan

        Try
            Application.DoEvents()

            ' With no saved language, an Italian UI culture gets "it" and every other culture gets
            ' "en". If switching the culture throws, Localisation is cleared, the error is logged
            ' and loading continues.
            If String.IsNullOrEmpty(Me.Localisation) Then
                If My.Application.UICulture.TwoLetterISOLanguageName = "it" Then
                    Me.Localisation = "it"
                Else
                    Me.Localisation = "en"
                End If
            End If

            If String.IsNullOrEmpty(Me.Localisation) = False Then
                Try
                    My.Application.ChangeUICulture(Me.Localisation)
                Catch ex As Exception
                    Me.Localisation = String.Empty
                    GlobalLogger.Append(ex)
                End Try
            End If
            ' The locale file name is itself looked up through GetString, so it follows the
            ' culture chosen above. The restart path in the main loop reloads it the same way.
            LocaleDataSet.ReadXml(My.Application.Info.DirectoryPath & "\Resources\XML\" & GetString("LocalDataSet.XML"))


            If ShowSplashScreen Then SplashScreen.ShowSplashScreen(iconMan.GetSingleSplashScreen) : Application.DoEvents()

            If ShowSplashScreen Then SplashScreen.SetStatus(GetString("Inizializzazione dell'applicazione..."))

            ' The theme named in the settings is loaded, or a fixed default name when the settings
            ' hold none.
            If ThemeMan.Enabled = True Then
                Dim sToRet As String = ThemeMan.ThemeInSettings

                If String.IsNullOrEmpty(sToRet) Then sToRet = "Jallavik Windows 8 Metro Explorer"

                ThemeMan.LoadTheme(sToRet)
            End If

            fRet = True
        Catch ex As Exception
            ' Any exception in this block is logged and shown as a fatal loading error, and False
            ' stops startup.
            fRet = False
            GlobalLogger.Append(ex)
            EventMan.Generate(GetString("Errore fatale in fase di caricamento del programma"), ex)
            EventMan.Display()
        End Try

        Return fRet
    End Function
    Protected Overridable Function proConnect() As Boolean
        Dim fRet As Boolean = False
        ' The two flags are kept apart. boConnectionWindow is the result: True when the chosen
        ' connection tests fine or the user confirms the connection window. fRet only decides
        ' whether the settings are saved to the registry, which happens when they were not loaded
        ' from it or came from the window.
        Dim boConnectionWindow As Boolean = False

        Try
            If ShowSplashScreen Then SplashScreen.SetStatus(GetString("Collegamento al database..."))

            ConnectionMan.DatabaseType = enDBMSTypes.SqlCe40
            ConnectionMan.DefaultDatabaseName = "adrfu"

            ' When no stored settings load, the choice is as follows. With no local database file,
            ' the default remote connection is used. With a file and a LocalDB default, LocalDB is
            ' tried, falling back to the default SQL CE 4.0 local connection if its test fails.
            ' With a file but no LocalDB default, the local connection is used directly.
            If ConnectionMan.LoadFromRegistry = False Then
                ' loadFromRegistry fallito, provo a vedere se c'è il file e se c'è lo utilizzo, senno il default locale
                ' Comportamento di default locale
                ConnectionMan.DatabaseType = enDBMSTypes.SqlCe40
                If ConnectionMan.CheckDatabaseFile = False Then
                    ConnectionMan.MyConnection.ConnectionString = ConnectionMan.DefaultRemoteConnection.ConnectionString
                Else
                    If ConnectionMan.DefaultLocalDBConnection IsNot Nothing Then
                        ConnectionMan.DatabaseType = enDBMSTypes.SqlCeLocalDB
                        ConnectionMan.MyConnection.ConnectionString = ConnectionMan.DefaultLocalDBConnection.ConnectionString
                        If Not ConnectionMan.TestConnection(ConnectionMan.MyConnection, True) Then
                            ConnectionMan.DatabaseType = enDBMSTypes.SqlCe40
                            ConnectionMan.MyConnection.ConnectionString = ConnectionMan.DefaultLocalConnection.ConnectionString
                        End If
                    Else
                        ConnectionMan.MyConnection.ConnectionString = ConnectionMan.DefaultLocalConnection.ConnectionString
                    End If
                End If
                fRet = True
            End If


            ' The chosen connection is tested again. A failed test opens the connection window,
            ' and Cancel there makes the method return False, which ends startup.
            If ConnectionMan.TestConnection(ConnectionMan.MyConnection, True) = False Then
                If ConnectionMan.LoadFromWindow = DialogResult.Cancel Then
                    boConnectionWindow = False
                Else
                    boConnectionWindow = True
                    fRet = True
                End If
            Else
                boConnectionWindow = True
            End If

            If fRet = True Then ConnectionMan.SaveToRegistry()

            ' Stores a display text naming the default database in the user settings.
            Dim InfoDB As String = String.Empty
            InfoDB = "Connesso a " & ConnectionMan.DefaultDatabaseName

            My.Settings.DatabaseDS = InfoDB
        Catch ex As Exception
            boConnectionWindow = False
            GlobalLogger.Append(ex)
            EventMan.Generate(GetString("Errore fatale in fase di caricamento del programma"), ex)
            EventMan.Display()
        End Try

        Return boConnectionWindow
    End Function
    Protected Overridable Function proActivation() As Boolean
        ' Public beta builds skip activation entirely.
        If BetaPubblica Then Return True
        Dim fRet As Boolean = False

        Try
            ' The object is kept in TasteSpicy before the check, so the main loop can use it later
            ' for message filtering or update checks. CheckActivation decides whether startup
            ' continues, and any exception counts as not activated.
            Dim tmpwas As ISpicyGUI = clSpicyFactory.Create("ADR.02.150200.DSK")
            TasteSpicy = tmpwas
            ' The clWasabiGUI kind only receives the two logo images. Any other kind also receives
            ' localized link and notice texts, and its large logo is an HTML snippet.
            If TypeOf tmpwas Is clWasabiGUI Then
                If ShowSplashScreen Then SplashScreen.SetStatus(GetString("Lettura chiave Wasabi..."))
                tmpwas.Resource("logo256") = My.Resources.adrLogo256
                tmpwas.Resource("logo32") = My.Resources.adrLogo32
                fRet = tmpwas.CheckActivation
            Else
                If ShowSplashScreen Then SplashScreen.SetStatus(GetString("Lettura chiave NDJ..."))

                tmpwas.Resource("Link.1") = GetString("Link.1")
                tmpwas.Resource("Link.2") = GetString("Link.2")
                tmpwas.Resource("Link.3") = GetString("Link.3")
                tmpwas.Resource("Link.4") = GetString("Link.4")
                tmpwas.Resource("WelcomeText") = GetString("ndujaWelcome")
                tmpwas.Resource("RenewInText") = GetString("ndujaRenewIn")
                tmpwas.Resource("RenewOutText") = GetString("ndujaRenewOut")
                tmpwas.Resource("GraceText") = GetString("ndujaGrace")
                ' The executing assembly is registered with the HTML renderer so that the members
                ' named by the property: references in the snippet below can be found in this
                ' assembly.
                HtmlRenderer.References.Add(System.Reflection.Assembly.GetExecutingAssembly())
                tmpwas.Resource("logo256") = "<html><head><link rel=""Stylesheet"" href=""property:Jallavik.ADR.Bridge.StyleSheetNduja"" /></head><body><p align=""center""><img src=""property:Jallavik.ADR.Bridge.Logo256"" /></p></body></html>"
                tmpwas.Resource("logo32") = My.Resources.adrLogo32
                fRet = tmpwas.CheckActivation
            End If
        Catch ex As Exception
            fRet = False
            GlobalLogger.Append(ex)
        End Try

        Return fRet
    End Function
#End Region
End Class

Public Class ADRThemeManager
    Inherits ThemeManager

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Every UI element gets the workspace system color.
    ''' </summary>
    Public Overrides ReadOnly Property ApplicationColor(ByVal byStyle As ApplicationUIElement) As Color
        Get
            Return SystemColors.AppWorkspace
        End Get
    End Property
    Public Overrides ReadOnly Property ApplicationImage(ByVal byStyle As ApplicationUIElement) As Image
        Get
            ' Only DefaultLoader has an image; every other element gets Nothing.
            Select Case byStyle
                Case ApplicationUIElement.DefaultLoader
                    Return My.Resources.loader02
            End Select

            Return Nothing
        End Get
    End Property
    Public Overrides ReadOnly Property ApplicationIcon(ByVal byStyle As ApplicationUIElement) As Icon
        Get
            ' The same icon is returned for every element.
            Return My.Resources.frmADRICO
        End Get
    End Property

End Class
