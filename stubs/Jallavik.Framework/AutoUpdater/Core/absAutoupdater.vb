' Stand-in for the maker's framework Jallavik.Framework (not available): the software updater, its states and the
' background worker that fetches a patch.
Imports System.Drawing.Drawing2D
Imports System.Threading

Namespace Jallavik.Framework.AutoUpdater.Core

    Public Enum enDownloaderState
        Initialized
        ''' <summary>Checked: nothing newer than the running version.</summary>
        UpToDate
        Generating
        Connecting
        Downloading
        Verifying
        ''' <summary>A patch is downloaded and waits to be installed.</summary>
        Ready
        Installing
        Restarting
    End Enum

    ''' <summary>
    ''' The worker that fetches a patch in the background. NeedClose says it is still running; LauncherKill stops it
    ''' (the program calls it on exit).
    ''' </summary>
    Public Class clLauncher
        Private thrWork As Thread
        Private ReadOnly evtGo As New ManualResetEvent(True)
        Private bStop As Boolean

        Public ReadOnly Property NeedClose As Boolean
            Get
                Return thrWork IsNot Nothing AndAlso thrWork.IsAlive
            End Get
        End Property

        Public Sub LauncherKill()
            bStop = True
            evtGo.Set()
            thrWork?.Join()
        End Sub

        Friend Sub Start(work As ThreadStart)
            bStop = False
            evtGo.Set()
            thrWork = New Thread(work) With {.IsBackground = True, .Name = "Jallavik updater"}
            thrWork.Start()
        End Sub

        Friend Sub Pause(bPause As Boolean)
            If bPause Then evtGo.Reset() Else evtGo.Set()
        End Sub

        ''' <summary>
        ''' Waits while paused; False when the work must stop.
        ''' </summary>
        Friend Function WaitGo() As Boolean
            evtGo.WaitOne()
            Return Not bStop
        End Function
    End Class

    ''' <summary>
    ''' Updater: state, progress and the two events (raised on the worker thread too). The concrete updater decides
    ''' where updates come from.
    ''' </summary>
    Public MustInherit Class absAutoupdater

        Public Event UpdatesAvailableChanged As EventHandler
        Public Event StateChanged As EventHandler

        ''' <summary>
        ''' The updater of this installation: it reads the local update folder named by the setting UpdateFolder.
        ''' </summary>
        Public Shared Function CreateDefault() As absAutoupdater
            Return New clFolderAutoupdater()
        End Function

        Public ReadOnly Property Launcher As New clLauncher
        Public ReadOnly Property UpdatesAvailable As Boolean
        Public ReadOnly Property State As enDownloaderState = enDownloaderState.Initialized
        ''' <summary>Percent, 0 to 100.</summary>
        Public ReadOnly Property Progress As Double

        Public MustOverride ReadOnly Property DefaultLocalFolder As String
        Public MustOverride Sub CheckUpdates(bForce As Boolean)
        Public MustOverride Function DeletePatch() As Boolean

        Public Sub PauseDownload(bPause As Boolean)
            Launcher.Pause(bPause)
        End Sub

        Protected Sub SetState(st As enDownloaderState, dProgress As Double)
            _State = st
            _Progress = dProgress
            RaiseEvent StateChanged(Me, EventArgs.Empty)
        End Sub

        Protected Sub SetUpdatesAvailable(bAvailable As Boolean)
            If _UpdatesAvailable = bAvailable Then Return
            _UpdatesAvailable = bAvailable
            RaiseEvent UpdatesAvailableChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' A round icon for the state: grey idle, blue with the progress as a pie while working, green when up to date
        ''' or ready, orange while installing.
        ''' </summary>
        Public Function StateImage(iSize As Integer) As Image
            Dim clr As Color
            Select Case State
                Case enDownloaderState.UpToDate, enDownloaderState.Ready
                    clr = Color.ForestGreen
                Case enDownloaderState.Installing, enDownloaderState.Restarting
                    clr = Color.DarkOrange
                Case enDownloaderState.Initialized
                    clr = Color.Gray
                Case Else
                    clr = Color.SteelBlue
            End Select
            Dim bmp As New Bitmap(iSize, iSize)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.SmoothingMode = SmoothingMode.AntiAlias
                Using br As New SolidBrush(Color.FromArgb(90, clr)), pen As New Pen(clr)
                    g.FillEllipse(br, 1, 1, iSize - 3, iSize - 3)
                    g.DrawEllipse(pen, 1, 1, iSize - 3, iSize - 3)
                End Using
                If clr = Color.SteelBlue AndAlso Progress > 0 Then
                    Using br As New SolidBrush(clr)
                        g.FillPie(br, 1, 1, iSize - 3, iSize - 3, -90, CSng(Progress * 3.6))
                    End Using
                End If
            End Using
            Return bmp
        End Function
    End Class

End Namespace
