' Stand-in for the maker's framework Jallavik.Framework (not available): the application object BaseApp, which
' the program's ADRApp inherits, and BaseApp(Of T) for typed access to it.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Jallavik.Framework.Core
Imports Jallavik.Framework.Core.Log

Namespace Jallavik.Framework.App

    Public MustInherit Class BaseApp
        Implements IDisposable

        Private Shared oCurrent As BaseApp
        Private Shared sLocalisation As String

        Private ReadOnly cEventMan As New clEventMan
        Private ReadOnly cLogger As New clLogger
        Private ReadOnly dsLocale As New DataSet
        Private ReadOnly cThreadSafeCalls As New clThreadSafeCalls
        Private ReadOnly lstIndications As New List(Of IAppWinIndicationText)
        Private cConnectionMan As Jallavik.Framework.Data.clConnectionMan
        Private frmMain As frmUpdaterState

        ''' <summary>Raised by Exit: the main window closes itself (the handler resets Cancel).</summary>
        Public Event MustCloseCall As CancelEventHandler

        ''' <summary>The new instance becomes Current.</summary>
        Protected Sub New()
            oCurrent = Me
            UI.frmProxySettings.ApplySaved()
        End Sub

#Region "Shared"
        Public Shared ReadOnly Property Current As BaseApp
            Get
                Return oCurrent
            End Get
        End Property

        ''' <summary>The text of sKey in the current language, or sKey itself when there is none.</summary>
        Public Shared Function GetString(sKey As String) As String
            Return clStringStore.GetString(sKey)
        End Function

        Public Shared Function GetString(sContext As String, sKey As String) As String
            Return clStringStore.GetString(sKey)
        End Function

        Public Shared Function GetStringFormat(sFormat As String, ParamArray args() As Object) As String
            Return String.Format(GetString(sFormat), args)
        End Function

        ''' <summary>Language of the program ("it", "en"); kept in the framework settings for the next start.</summary>
        Public Shared Property Localisation As String
            Get
                If sLocalisation Is Nothing Then sLocalisation = clFrameworkSettings.GetValue("Localisation", String.Empty)
                Return sLocalisation
            End Get
            Set(value As String)
                sLocalisation = If(value, String.Empty)
                clFrameworkSettings.SetValue("Localisation", sLocalisation)
                If sLocalisation <> String.Empty Then Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(sLocalisation)
            End Set
        End Property

        ''' <summary>The HTML help file: Resources\Help\&lt;program&gt;.chm beside the program.</summary>
        Public Shared ReadOnly Property HelpFile As String
            Get
                Return Path.Combine(clFrameworkSettings.ProgramFolder, "Resources", "Help", clFrameworkSettings.ProgramAssembly.GetName().Name & ".chm")
            End Get
        End Property

        Public Shared ReadOnly Property DesignMode As Boolean
            Get
                Return LicenseManager.UsageMode = LicenseUsageMode.Designtime
            End Get
        End Property

        ''' <summary>Gives the controls that use the designer's default font the system UI font (same size and style).</summary>
        Public Shared Sub FixDefaultFont(ctls As Control.ControlCollection)
            Dim fntSystem As Font = SystemFonts.MessageBoxFont
            For Each ctl As Control In ctls
                Dim fnt As Font = ctl.Font
                priImageColumnsFromBytes(TryCast(ctl, DataGridView))
                If (fnt.Name = "Microsoft Sans Serif" OrElse fnt.Name = "Tahoma") AndAlso fnt.Name <> fntSystem.Name Then
                    ctl.Font = New Font(fntSystem.FontFamily, fnt.SizeInPoints, fnt.Style)
                End If
                priDialogResultAfterClick(TryCast(ctl, Button))
                FixDefaultFont(ctl.Controls)
            Next
        End Sub

        ''' <summary>
        ''' Mono closes a modal form as soon as a dialog button sets its DialogResult, before the button's Click
        ''' handlers run (.NET closes it after them): under Mono the result is set by a Click handler added after the
        ''' form's own.
        ''' </summary>
        Private Shared Sub priDialogResultAfterClick(btn As Button)
            If btn Is Nothing OrElse btn.DialogResult = DialogResult.None OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
            Dim res As DialogResult = btn.DialogResult
            btn.DialogResult = DialogResult.None
            AddHandler btn.Click, Sub()
                                      Dim frm As Form = btn.FindForm()
                                      If frm IsNot Nothing Then frm.DialogResult = res
                                  End Sub
        End Sub

        ''' <summary>Shows the form, restores it if minimized and brings it to the front.</summary>
        Public Shared Sub ForcedShowForm(frm As Form)
            If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
            frm.Show()
            frm.BringToFront()
            frm.Activate()
        End Sub

        ''' <summary>sPrefix_yyyyMMdd_HHmm, with "." &amp; sExt unless sExt is blank.</summary>
        Public Shared Function GetDefaultFileName(sPrefix As String, sExt As String) As String
            Dim sName As String = sPrefix & "_" & Now.ToString("yyyyMMdd_HHmm")
            If Not String.IsNullOrWhiteSpace(sExt) Then sName &= "." & sExt.Trim
            Return sName
        End Function

        ''' <summary>
        ''' Mono turns a cell value into an image only through the column's ValueType (.NET also from the value's own
        ''' type), so bytes in an image column with no ValueType threw while painting: they are turned into the image here.
        ''' </summary>
        Private Shared Sub priImageColumnsFromBytes(grd As DataGridView)
            If grd Is Nothing OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
            AddHandler grd.CellFormatting, Sub(sender As Object, e As DataGridViewCellFormattingEventArgs)
                                               If Not TypeOf e.Value Is Byte() OrElse Not TypeOf grd.Columns(e.ColumnIndex) Is DataGridViewImageColumn Then Exit Sub
                                               Using ms As New IO.MemoryStream(DirectCast(e.Value, Byte()))
                                                   e.Value = New Bitmap(Image.FromStream(ms))
                                               End Using
                                               e.FormattingApplied = True
                                           End Sub
        End Sub

        ''' <summary>Hands a web address, file or folder to the desktop (xdg-open where there is no shell).</summary>
        Public Shared Sub OpenURL(sURL As String)
            Try
                If Path.DirectorySeparatorChar = "/"c Then
                    If Not sURL.Contains("://") Then sURL = sURL.Replace("\", "/")
                    Process.Start(New ProcessStartInfo("xdg-open") With {.UseShellExecute = False, .Arguments = """" & sURL & """"})
                Else
                    Process.Start(New ProcessStartInfo(sURL) With {.UseShellExecute = True})
                End If
            Catch ex As Exception
                Current.GlobalLogger.Append(ex)
                If Current.EventMan.Generate(sURL, ex) Then Current.EventMan.Display()
            End Try
        End Sub

        ''' <summary>Queues event iEventCode; the caller's caller shows it with EventMan.Display.</summary>
        Public Shared Sub [Stop](iEventCode As Integer)
            Current.EventMan.Generate(iEventCode)
        End Sub
#End Region

#Region "Services"
        Public ReadOnly Property EventMan As clEventMan
            Get
                Return cEventMan
            End Get
        End Property

        Public ReadOnly Property GlobalLogger As clLogger
            Get
                Return cLogger
            End Get
        End Property

        ''' <summary>The program's locale data; the framework only owns it.</summary>
        Public ReadOnly Property LocaleDataSet As DataSet
            Get
                Return dsLocale
            End Get
        End Property

        Public ReadOnly Property ConnectionMan As Jallavik.Framework.Data.clConnectionMan
            Get
                If cConnectionMan Is Nothing Then cConnectionMan = New Jallavik.Framework.Data.clConnectionMan()
                Return cConnectionMan
            End Get
        End Property

        Public Overridable ReadOnly Property ThemeMan As UI.ThemeManager
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>The licence object (set by the program's activation step).</summary>
        Public Property TasteSpicy As Jallavik.Framework.Security.ISpicyGUI

        Public ReadOnly Property ThreadSafeCalls As clThreadSafeCalls
            Get
                Return cThreadSafeCalls
            End Get
        End Property

        ''' <summary>The framework's window showing the state of the updater.</summary>
        Public ReadOnly Property MainForm As Form
            Get
                If frmMain Is Nothing OrElse frmMain.IsDisposed Then frmMain = New frmUpdaterState
                Return frmMain
            End Get
        End Property
#End Region

#Region "Program description"
        Public Overridable ReadOnly Property WindowsTitle As String
            Get
                Return PublicName
            End Get
        End Property

        Public Overridable ReadOnly Property ProductInternalCode As String
            Get
                Return String.Empty
            End Get
        End Property

        Public Overridable ReadOnly Property DatabaseInternalCode(iDatabaseVersion As Integer) As String
            Get
                Return ProductInternalCode
            End Get
        End Property

        ''' <summary>The product (or else the title, or else the name) of the program's assembly.</summary>
        Public ReadOnly Property PublicName As String
            Get
                Dim asm As Assembly = clFrameworkSettings.ProgramAssembly
                Dim attProduct As AssemblyProductAttribute = asm.GetCustomAttribute(Of AssemblyProductAttribute)()
                If attProduct IsNot Nothing AndAlso attProduct.Product <> String.Empty Then Return attProduct.Product
                Dim attTitle As AssemblyTitleAttribute = asm.GetCustomAttribute(Of AssemblyTitleAttribute)()
                If attTitle IsNot Nothing AndAlso attTitle.Title <> String.Empty Then Return attTitle.Title
                Return asm.GetName().Name
            End Get
        End Property

        ''' <summary>This is never a public beta.</summary>
        Public ReadOnly Property BetaPubblica As Boolean
            Get
                Return False
            End Get
        End Property
#End Region

#Region "Updates"
        ''' <summary>True when there is no updater to use (no licence object, or one without updater).</summary>
        Public ReadOnly Property AutoUpdateServiceBlocked As Boolean
            Get
                Return TasteSpicy Is Nothing OrElse TasteSpicy.AutoUpdater Is Nothing
            End Get
        End Property

        ''' <summary>No reason of its own: the program shows its default text.</summary>
        Public ReadOnly Property AutoUpdateServiceBlockedReason As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>The user's switch for automatic updates, kept in the framework settings.</summary>
        Public Property AutoUpdateServiceEnabled As Boolean
            Get
                Return clFrameworkSettings.GetValue("AutoUpdateServiceEnabled", "True") = "True"
            End Get
            Set(value As Boolean)
                clFrameworkSettings.SetValue("AutoUpdateServiceEnabled", value.ToString)
            End Set
        End Property
#End Region

#Region "Indications"
        Public Sub AddIndication(oWin As IAppWinIndicationText)
            If Not lstIndications.Contains(oWin) Then lstIndications.Add(oWin)
        End Sub

        ''' <summary>Clears status text and help text.</summary>
        Public Sub Indicate()
            Indicate(String.Empty, String.Empty)
        End Sub

        ''' <summary>Shows the RTF help text of sKey (none, or an empty key: clears the help).</summary>
        Public Sub Indicate(sKey As String)
            Dim sRtf As String = If(String.IsNullOrEmpty(sKey), Nothing, clStringStore.GetHelp(sKey))
            Indicate("rtf", If(sRtf, String.Empty))
        End Sub

        ''' <summary>Sends sText to the receivers under sTarget ("bar" = status bar).</summary>
        Public Sub Indicate(sTarget As String, sText As String)
            lstIndications.RemoveAll(Function(o) TypeOf o Is Control AndAlso DirectCast(o, Control).IsDisposed)
            For Each oWin As IAppWinIndicationText In lstIndications.ToArray
                Try
                    oWin.IndicateControlsText(sTarget) = sText
                Catch ex As Exception
                    GlobalLogger.Append(ex)
                End Try
            Next
        End Sub
#End Region

        ''' <summary>File dialog filter for a kind of file: "XML" (also the .bak backups), "PIC" (pictures), or an extension.</summary>
        Public Function GetDialogFilter(sKind As String) As String
            Dim sAll As String = GetString("Tutti i file") & " (*.*)|*.*"
            Select Case sKind.ToUpperInvariant
                Case "PIC"
                    Return GetString("Immagini") & " (*.bmp;*.gif;*.jpg;*.jpeg;*.png)|*.bmp;*.gif;*.jpg;*.jpeg;*.png|" & sAll
                Case "XML"
                    ' Mono's file dialog matches case-sensitively, and the backups are named .BAK.
                    Return GetString("File") & " XML (*.xml;*.bak)|*.xml;*.bak;*.BAK|" & sAll
                Case Else
                    Dim sExt As String = sKind.ToLowerInvariant
                    Return GetString("File") & " " & sKind.ToUpperInvariant & " (*." & sExt & ")|*." & sExt & "|" & sAll
            End Select
        End Function

        Public Property RunAgain As Boolean

        ''' <summary>Ends the program: asks the main window to close (MustCloseCall), or ends the message loop.</summary>
        Public Sub [Exit]()
            If MustCloseCallEvent Is Nothing Then
                Application.Exit()
            Else
                RaiseEvent MustCloseCall(Me, New CancelEventArgs(True))
            End If
        End Sub

        Public MustOverride Function StartWindowsFormApplication(args() As String) As Integer
        Public MustOverride Function StartConsoleApplication(args() As String) As Integer
        Public MustOverride Function WindowsFormApplicationLoop() As Boolean

        Public Sub Dispose() Implements IDisposable.Dispose
            If frmMain IsNot Nothing Then frmMain.Dispose() : frmMain = Nothing
            lstIndications.Clear()
        End Sub

    End Class

    ''' <summary>Typed access to the running application object.</summary>
    Public NotInheritable Class BaseApp(Of T As BaseApp)

        Public Shared ReadOnly Property Current As T
            Get
                Return DirectCast(Jallavik.Framework.App.BaseApp.Current, T)
            End Get
        End Property

    End Class

End Namespace
