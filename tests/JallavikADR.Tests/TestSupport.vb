Imports System.IO
Imports System.Threading
Imports Jallavik.Framework.Data
Imports Jallavik.Framework.Security

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's application object with its start-up steps reachable one by one, as the tests run them.
''' </summary>
Public Class TestApp
    Inherits ADRApp

    Public Function Init() As Boolean
        Return proInit()
    End Function

    Public Function Connect() As Boolean
        Return proConnect()
    End Function
End Class

''' <summary>
''' One UI thread for every test: windows are created, shown and driven there, and modal windows that the code
''' opens are answered by the handlers queued with WhenModal.
''' </summary>
Public Module Ui
    Private frmHost As Form
    Private ReadOnly qHandlers As New Queue(Of Action(Of Form))
    Private ReadOnly lstSeen As New List(Of Form)
    Private WithEvents timModal As Windows.Forms.Timer
    Private ReadOnly dicWaiting As New Dictionary(Of Form, Date)

    ''' <summary>Modal windows that no queued handler answered (cancelled after 20 s).</summary>
    Public Property Unanswered As Integer

    Private Sub priStart()
        If frmHost IsNot Nothing Then Exit Sub
        Dim evReady As New ManualResetEvent(False)
        Dim th As New Thread(Sub()
                                 frmHost = New Form With {.ShowInTaskbar = False}
                                 Dim h = frmHost.Handle
                                 timModal = New Windows.Forms.Timer With {.Interval = 100}
                                 timModal.Start()
                                 evReady.Set()
                                 Application.Run()
                             End Sub)
        th.SetApartmentState(ApartmentState.STA)
        th.IsBackground = True
        th.Start()
        evReady.WaitOne()
    End Sub

    ''' <summary>Runs fn on the UI thread and returns its result; its exception is thrown here.</summary>
    Public Function Run(Of T)(fn As Func(Of T)) As T
        priStart()
        Dim res As T
        Dim exRun As Exception = Nothing
        frmHost.Invoke(New MethodInvoker(Sub()
                                             Try
                                                 res = fn()
                                             Catch ex As Exception
                                                 exRun = ex
                                             End Try
                                         End Sub))
        If exRun IsNot Nothing Then Throw New Exception(exRun.Message, exRun)
        Return res
    End Function

    Public Sub Run(act As Action)
        Run(Function()
                act()
                Return True
            End Function)
    End Sub

    ''' <summary>The next modal window that opens is handed to handler (which closes it).</summary>
    Public Sub WhenModal(handler As Action(Of Form))
        SyncLock qHandlers
            qHandlers.Enqueue(handler)
        End SyncLock
    End Sub

    ''' <summary>The next modal window (a message box) is answered with res.</summary>
    Public Sub Answer(res As DialogResult)
        WhenModal(Sub(f) f.DialogResult = res)
    End Sub

    ''' <summary>Handlers queued and not used yet (cleared).</summary>
    Public Function Unused() As Integer
        SyncLock qHandlers
            Unused = qHandlers.Count
            qHandlers.Clear()
        End SyncLock
    End Function

    Private Sub timModal_Tick(sender As Object, e As EventArgs) Handles timModal.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible AndAlso Not lstSeen.Contains(f) Then
                Dim handler As Action(Of Form) = Nothing
                SyncLock qHandlers
                    If qHandlers.Count > 0 Then handler = qHandlers.Dequeue()
                End SyncLock
                If handler Is Nothing Then
                    ' A window nobody answers would hang the run: after 20 s it is cancelled and counted.
                    If Not dicWaiting.ContainsKey(f) Then dicWaiting(f) = Date.Now
                    If (Date.Now - dicWaiting(f)).TotalSeconds < 20 Then Exit Sub
                    dicWaiting.Remove(f)
                    Unanswered += 1
                    handler = Sub(w) w.DialogResult = DialogResult.Cancel
                End If
                lstSeen.Add(f)
                handler(f)
                Exit Sub
            End If
        Next
        lstSeen.RemoveAll(Function(f) f.IsDisposed OrElse Not f.Visible)
    End Sub

    ''' <summary>The control a user reaches at pt of ctl (its middle if not given): the one shown there in ctl's window.</summary>
    Public Function ControlAt(ctl As Control, Optional pt As Point? = Nothing) As Control
        Dim ptScreen = ctl.PointToScreen(If(pt, New Point(ctl.Width \ 2, ctl.Height \ 2)))
        Dim hit As Control = ctl.FindForm()
        Do
            Dim ch = hit.GetChildAtPoint(hit.PointToClient(ptScreen), GetChildAtPointSkip.Invisible)
            If ch Is Nothing Then Return hit
            hit = ch
        Loop
    End Function

    ''' <summary>A user's click on the header of tab i: the mouse goes down on the control shown there.</summary>
    Public Sub ClickTab(tc As TabControl, i As Integer)
        Dim r = tc.GetTabRect(i)
        Dim pt As New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
        Dim hit = ControlAt(tc, pt)
        pt = hit.PointToClient(tc.PointToScreen(pt))
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(hit, {New MouseEventArgs(MouseButtons.Left, 1, pt.X, pt.Y, 0)})
    End Sub

    ''' <summary>A field of o, public or not (the windows' private parts that show the result).</summary>
    Public Function Field(o As Object, sName As String) As Object
        Dim t As Type = o.GetType
        Do Until t Is Nothing
            Dim fi As Reflection.FieldInfo = t.GetField(sName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    Public Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each ch As Control In c.Controls
            Yield ch
            For Each d In AllControls(ch)
                Yield d
            Next
        Next
    End Function

    ''' <summary>
    ''' Types sPath into the next file dialog (Mono's own window, opened in sPath's folder) and confirms it. Mono shows
    ''' the dialog's window again each time: a pause lets the modal watcher forget it was seen. lstListed gets the files it lists.
    ''' </summary>
    Public Sub ChooseFile(dlg As FileDialog, sPath As String, Optional lstListed As List(Of String) = Nothing)
        Thread.Sleep(300)
        dlg.InitialDirectory = Path.GetDirectoryName(sPath)
        WhenModal(Sub(f)
                      lstListed?.AddRange(DirectCast(Field(dlg, "mwfFileView"), ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                      DirectCast(Field(dlg, "fileNameComboBox"), ComboBox).Text = sPath
                      f.BeginInvoke(New MethodInvoker(AddressOf DirectCast(Field(dlg, "openSaveButton"), Button).PerformClick))
                  End Sub)
    End Sub

    ''' <summary>Answers the next file dialog with sFile; the name it proposed goes into lstProposed.</summary>
    Public Sub SaveAs(sFile As String, Optional lstProposed As List(Of String) = Nothing)
        WhenModal(Sub(f)
                      Dim cbo = AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                      lstProposed?.Add(cbo.Text)
                      cbo.Text = sFile
                      f.BeginInvoke(New MethodInvoker(AddressOf f.AcceptButton.PerformClick))
                  End Sub)
    End Sub

    ''' <summary>Lets queued window messages run (the lists rebuild after the current event).</summary>
    Public Sub Pump()
        Run(Sub() Application.DoEvents())
    End Sub
End Module

''' <summary>
''' A test class of the program's windows: each test starts with no queued answers, and fails when a modal window it
''' did not expect was left unanswered or an answer it queued was not used.
''' </summary>
Public MustInherit Class WindowTests
    Implements IDisposable

    Protected ReadOnly fx As AppFixture

    Protected Sub New(fx As AppFixture)
        Me.fx = fx
        Ui.Unused()
        Ui.Unanswered = 0
    End Sub

    ''' <summary>Texts of the message boxes answered by Reply, in order.</summary>
    Protected ReadOnly lstSaid As New List(Of String)

    ''' <summary>Answers the next modal message box with res and keeps its text.</summary>
    Protected Sub Reply(res As DialogResult)
        Ui.WhenModal(Sub(f)
                         lstSaid.Add(If(CStr(Field(f, "msgbox_text")), f.Text))
                         f.DialogResult = res
                     End Sub)
    End Sub

    ''' <summary>A company of state sStato whose name is sPrefix and a unique ending.</summary>
    Protected Function NewCompany(sPrefix As String, Optional sStato As String = "INU") As (GUID As Guid, Name As String)
        Dim g = Guid.NewGuid
        Dim sName = sPrefix & " " & g.ToString("N").Substring(0, 8)
        fx.Query("INSERT INTO Azienda (GUID, RagioneSociale, Tel, Stato) VALUES (@p0, @p1, @p2, @p3)", g, sName, "011 22", sStato)
        Return (g, sName)
    End Function

    ''' <summary>A transport data sheet (docScheda) of state sStato.</summary>
    Protected Function NewSheet(sStato As String, sCI As String, gAzienda As Guid, Optional sCER As String = Nothing,
                                Optional sONU As String = Nothing, Optional sONUDS As String = Nothing, Optional dtDoc As Date = #1/1/2020#) As Guid
        Dim g As Guid = Guid.NewGuid()
        fx.Query("INSERT INTO docScheda (GUID, GUIDP_Azienda, CI, Stato, dtDoc, dtCreazione, CER, ONU, ONUDS) VALUES (@p0, @p1, @p2, @p3, @p4, @p4, @p5, @p6, @p7)",
                 g, gAzienda, sCI, sStato, dtDoc, If(sCER, CObj(DBNull.Value)), If(sONU, CObj(DBNull.Value)), If(sONUDS, CObj(DBNull.Value)))
        Return g
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Pump()
        Dim iUnused As Integer = Ui.Unused()
        Assert.True(Ui.Unanswered = 0, Ui.Unanswered & " window(s) that the test did not expect were left unanswered")
        Assert.True(iUnused = 0, iUnused & " queued answer(s) were not used")
    End Sub
End Class

''' <summary>
''' Starts the SQL Server stand-in on a free port with a new database, and the program's application object
''' behind the licence check: its start-up steps run, the licence object is created, its answer is not asked.
''' </summary>
Public Class AppFixture
    Implements IDisposable

    Public ReadOnly Server As SqlServerStandIn.TdsServer
    Public ReadOnly App As TestApp
    Public ReadOnly DataFolder As String = Path.Combine(Path.GetTempPath(), "jadr-tests-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Dim sBin As String = Path.GetDirectoryName(GetType(AppFixture).Assembly.Location)
        Directory.CreateDirectory(DataFolder)
        Server = New SqlServerStandIn.TdsServer(0, DataFolder, Path.Combine(sBin, "Database"))
        Server.Start()
        clConnectionMan.ServerPort = Server.Port
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Jallavik", False)
        App = Ui.Run(Function()
                         Dim oApp As New TestApp With {.ShowSplashScreen = False}
                         BaseApp.Localisation = "it"
                         If Not oApp.Init() OrElse Not oApp.Connect() Then Throw New Exception("start-up failed")
                         oApp.TasteSpicy = clSpicyFactory.Create("ADR.02.150200.DSK")
                         If Not oApp.RunUpdates() Then Throw New Exception("database version refused")
                         Return oApp
                     End Function)
    End Sub

    Private frmMain As mdiMain

    ''' <summary>
    ''' The main window as WindowsFormApplicationLoop opens it (shown, not run modally), working on the seed company;
    ''' opened once and shared.
    ''' </summary>
    Public Function MainWindow() As mdiMain
        Return Ui.Run(Function()
                          If frmMain Is Nothing OrElse frmMain.IsDisposed Then
                              frmMain = New mdiMain
                              Jallavik.Framework.Core.clThreadSafeCalls.MainForm = frmMain
                              App.EventMan.OwnerForm = frmMain
                              Dim r As DataRow = Query("SELECT TOP 1 GUID, RagioneSociale FROM Azienda").Rows(0)
                              frmMain.AziendaLavoro(CType(r("GUID"), Guid), CStr(r("RagioneSociale")))
                              frmMain.Show()
                              Application.DoEvents()
                          End If
                          Return frmMain
                      End Function)
    End Function

    ''' <summary>Runs SQL on the test database and returns the first table.</summary>
    Public Function Query(sql As String, ParamArray args() As Object) As DataTable
        Using cn As New SqlClient.SqlConnection(App.ConnectionMan.MyConnection.ConnectionString)
            Using cmd As New SqlClient.SqlCommand(sql, cn)
                For i As Integer = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, args(i))
                Next
                Dim dt As New DataTable
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Stop()
        Try
            Directory.Delete(DataFolder, True)
        Catch
        End Try
    End Sub
End Class

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class
