' Stand-in for the maker's framework Jallavik.Framework (not available): the updater, reading a local update folder
' instead of the maker's update server.
Imports System.Configuration
Imports System.IO
Imports System.Xml
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.AutoUpdater.Core

    ''' <summary>
    ''' Updates come from the folder of appSettings "UpdateFolder" (default: "Updates" beside the program). Its feed,
    ''' updates.xml, lists them: &lt;Updates&gt;&lt;Update Version="3.2.1.0" File="patch.zip" /&gt;&lt;/Updates&gt;.
    ''' The newest one above the program's version is copied ("downloaded") into DefaultLocalFolder.
    ''' </summary>
    Friend NotInheritable Class clFolderAutoupdater
        Inherits absAutoupdater

        Private Shared ReadOnly Property UpdateFolder As String
            Get
                Dim sFolder As String = ConfigurationManager.AppSettings("UpdateFolder")
                Return If(String.IsNullOrEmpty(sFolder), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Updates"), sFolder)
            End Get
        End Property

        Public Overrides ReadOnly Property DefaultLocalFolder As String
            Get
                Dim sFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                                                     "Jallavik", BaseApp.Current.ProductInternalCode, "Updates")
                Directory.CreateDirectory(sFolder)
                Return sFolder
            End Get
        End Property

        ''' <summary>
        ''' Looks for a newer version; a download under way just goes on. Without bForce nothing runs while the user has
        ''' switched automatic updates off; with bForce the user is told when there is nothing newer.
        ''' </summary>
        Public Overrides Sub CheckUpdates(bForce As Boolean)
            If Launcher.NeedClose Then
                PauseDownload(False)
                Return
            End If
            If Not bForce AndAlso Not BaseApp.Current.AutoUpdateServiceEnabled Then Return
            Try
                SetState(enDownloaderState.Connecting, 0)
                Dim sFile As String = priNewestFile()
                If sFile Is Nothing Then
                    SetUpdatesAvailable(False)
                    SetState(enDownloaderState.UpToDate, 0)
                    If bForce Then
                        MessageBox.Show(BaseApp.GetString("Non ci sono aggiornamenti più recenti della versione in uso."),
                                        BaseApp.GetString("Aggiornamenti"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    Return
                End If
                SetUpdatesAvailable(True)
                Dim sTarget As String = Path.Combine(DefaultLocalFolder, Path.GetFileName(sFile))
                Launcher.Start(Sub() priDownload(sFile, sTarget))
            Catch ex As Exception
                SetState(enDownloaderState.Initialized, 0)
                BaseApp.Current.GlobalLogger.Append(ex)
                If bForce AndAlso BaseApp.Current.EventMan.Generate(BaseApp.GetString("Impossibile leggere gli aggiornamenti."), ex) Then
                    BaseApp.Current.EventMan.Display()
                End If
            End Try
        End Sub

        ' Full path of the newest update above the program's version; Nothing when there is none (or no feed).
        Private Shared Function priNewestFile() As String
            Dim sFeed As String = Path.Combine(UpdateFolder, "updates.xml")
            If Not File.Exists(sFeed) Then Return Nothing
            Dim verNewest As Version = Framework.Core.clFrameworkSettings.ProgramAssembly.GetName().Version
            Dim sFile As String = Nothing
            Dim doc As New XmlDocument With {.XmlResolver = Nothing}
            doc.Load(sFeed)
            For Each nod As XmlElement In doc.SelectNodes("/Updates/Update")
                Dim ver As New Version(nod.GetAttribute("Version"))
                If ver > verNewest Then
                    verNewest = ver
                    sFile = Path.Combine(UpdateFolder, nod.GetAttribute("File"))
                End If
            Next
            Return sFile
        End Function

        Private Sub priDownload(sSource As String, sTarget As String)
            Try
                Dim lTotal As Long = New FileInfo(sSource).Length
                If Not File.Exists(sTarget) OrElse New FileInfo(sTarget).Length <> lTotal Then
                    Dim sPart As String = sTarget & ".part"
                    SetState(enDownloaderState.Downloading, 0)
                    Using fsIn As FileStream = File.OpenRead(sSource), fsOut As FileStream = File.Create(sPart)
                        Dim buf(65535) As Byte
                        Dim iRead As Integer = fsIn.Read(buf, 0, buf.Length)
                        While iRead > 0
                            If Not Launcher.WaitGo() Then Exit While
                            fsOut.Write(buf, 0, iRead)
                            Dim iOldPercent As Integer = CInt(Math.Floor(Progress))
                            Dim dPercent As Double = fsOut.Length * 100.0 / lTotal
                            If CInt(Math.Floor(dPercent)) <> iOldPercent Then SetState(enDownloaderState.Downloading, dPercent)
                            iRead = fsIn.Read(buf, 0, buf.Length)
                        End While
                    End Using
                    If Not Launcher.WaitGo() Then
                        File.Delete(sPart)
                        SetState(enDownloaderState.Initialized, 0)
                        Return
                    End If
                    SetState(enDownloaderState.Verifying, 100)
                    If New FileInfo(sPart).Length <> lTotal Then Throw New IOException(BaseApp.GetString("Aggiornamento incompleto:") & " " & sSource)
                    If File.Exists(sTarget) Then File.Delete(sTarget)
                    File.Move(sPart, sTarget)
                End If
                SetState(enDownloaderState.Ready, 100)
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
                SetUpdatesAvailable(False)
                SetState(enDownloaderState.Initialized, 0)
            End Try
        End Sub

        ''' <summary>
        ''' Stops a download under way and deletes what was downloaded. On failure queues the error and answers False.
        ''' </summary>
        Public Overrides Function DeletePatch() As Boolean
            Try
                Launcher.LauncherKill()
                For Each sFile As String In Directory.GetFiles(DefaultLocalFolder)
                    File.Delete(sFile)
                Next
                SetUpdatesAvailable(False)
                SetState(enDownloaderState.Initialized, 0)
                Return True
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
                BaseApp.Current.EventMan.Generate(BaseApp.GetString("Impossibile cancellare l'aggiornamento scaricato."), ex)
                Return False
            End Try
        End Function
    End Class

End Namespace
