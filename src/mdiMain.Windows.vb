' Opens and reuses the child windows of the main MDI form. The archive, labels, RSS and
' address-book windows are created lazily by read-only properties, which build a new form only
' when none exists or the last one was disposed. The home window is built the same way but as an
' owned window. NewRifiuto, NewMateria, NewReportMateria and NewCalcolo create a fresh window on
' every call. The GUID-based openers bring forward an existing child with the same GUIDDoc, or
' create one. Two fields are shared across the openers: the iChildFormNumber counter, raised each
' time a child window is created, and the boSyncHome flag, set by the New* methods and OpenHome.
Imports System.Data.Odbc
Imports System.Data.SqlClient

Imports Jallavik.Framework
Imports Jallavik.Framework.UI
Imports Jallavik.Framework.App

Imports Jallavik.ADR.Datasets
Imports Jallavik.ADR.My.Resources
Imports Jallavik.ADR.UI


Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form
    Implements IAppWinIndication

#Region "LEGACY-MODE"
#End Region

#Region " Load Forms "

    Private WithEvents f_frmChildMioArchivio As frmArchivio
    ''' <summary>
    ''' A new frmArchivio is built only when the field is Nothing or disposed, so callers never get
    ''' a disposed form back. After the user closes the window, the next access builds a fresh
    ''' maximized MDI child.
    ''' </summary>
    Public ReadOnly Property frmChildMioArchivio() As frmArchivio
        Get
            If (f_frmChildMioArchivio Is Nothing OrElse f_frmChildMioArchivio.IsDisposed) Then
                f_frmChildMioArchivio = New frmArchivio
                With f_frmChildMioArchivio
                    .MdiParent = Me
                    .WindowState = FormWindowState.Maximized
                End With
            End If
            Return f_frmChildMioArchivio
        End Get
    End Property

    Private WithEvents f_frmMyHome As frmHome
    ''' <summary>
    ''' Home is attached through Owner rather than MdiParent, so it stays a separate top-level
    ''' window above the main form, in Normal state, instead of being hosted inside it.
    ''' </summary>
    Public ReadOnly Property frmMiaHome() As frmHome
        Get
            If (f_frmMyHome Is Nothing OrElse f_frmMyHome.IsDisposed) Then
                f_frmMyHome = New frmHome
                With f_frmMyHome
                    .Owner = Me
                    .WindowState = FormWindowState.Normal
                End With
            End If
            Return f_frmMyHome
        End Get
    End Property

    Private WithEvents f_frmETI As frmEti
    Public ReadOnly Property frmChildEtichette() As frmEti
        Get
            If (f_frmETI Is Nothing OrElse f_frmETI.IsDisposed) Then
                f_frmETI = New frmEti
                With f_frmETI
                    .MdiParent = Me
                    .WindowState = FormWindowState.Maximized
                End With
            End If
            Return f_frmETI
        End Get
    End Property

    Private WithEvents f_frmRSS As frmRSSViewer
    Public ReadOnly Property frmChildRSS() As frmRSSViewer
        Get
            If (f_frmRSS Is Nothing OrElse f_frmRSS.IsDisposed) Then
                f_frmRSS = New frmRSSViewer
                With f_frmRSS
                    .MdiParent = Me
                    .WindowState = FormWindowState.Maximized
                End With
            End If
            Return f_frmRSS
        End Get
    End Property

    Private WithEvents f_frmAZI As frmRubrica
    Public ReadOnly Property frmChildRubrica() As frmRubrica
        Get
            If (f_frmAZI Is Nothing OrElse f_frmAZI.IsDisposed) Then
                f_frmAZI = New frmRubrica
                With f_frmAZI
                    .MdiParent = Me
                    .WindowState = FormWindowState.Maximized
                End With
            End If
            Return f_frmAZI
        End Get
    End Property
#End Region


#Region " Window Functions "

    ''' <summary>
    ''' Every call adds another maximized child with no check for an open one, so repeated calls
    ''' stack identical windows.
    ''' </summary>
    Public Sub NewRifiuto()
        Dim ChildForm As New frmClass
        ChildForm.MdiParent = Me
        iChildFormNumber += 1
        ChildForm.WindowState = FormWindowState.Maximized
        ChildForm.Show()
        boSyncHome = True
    End Sub

    Public Sub NewMateria()
        Dim ChildForm As New frmCercaONU
        ChildForm.MdiParent = Me
        iChildFormNumber += 1
        ChildForm.WindowState = FormWindowState.Maximized
        ChildForm.Show()
        boSyncHome = True
    End Sub

    Public Sub NewReportMateria()
        Dim ChildForm As New frmReportONU
        ChildForm.MdiParent = Me
        iChildFormNumber += 1
        ChildForm.WindowState = FormWindowState.Maximized
        ChildForm.Show()
        boSyncHome = True
    End Sub

    Public Sub NewCalcolo()
        Dim ChildForm As New frmEditCalcolo
        ChildForm.MdiParent = Me
        iChildFormNumber += 1
        ChildForm.WindowState = FormWindowState.Maximized
        ChildForm.Show()
        boSyncHome = True
    End Sub

    ''' <summary>
    ''' Guid.Empty makes the call do nothing. Otherwise only frmEditScheda children are checked, and
    ''' the first whose GUIDDoc matches is brought forward instead of opening a second copy.
    ''' </summary>
    Public Sub OpenScheda(ByVal gGUID As System.Guid)
        If gGUID <> Guid.Empty Then
            Dim findScheda As frmEditScheda = Nothing
            For Each frm As Form In Me.MdiChildren
                Dim frmRif As frmEditScheda = TryCast(frm, frmEditScheda)
                If Not frmRif Is Nothing Then
                    If frmRif.GUIDDoc = gGUID Then
                        findScheda = frmRif
                        Exit For
                    End If
                End If
            Next
            If findScheda Is Nothing Then
                Dim ChildForm As New frmEditScheda
                ChildForm.MdiParent = Me
                ' GUIDDoc is assigned before Show, so it is already set when the form's Load event
                ' runs.
                ChildForm.GUIDDoc = gGUID
                iChildFormNumber += 1
                ChildForm.WindowState = FormWindowState.Maximized
                ChildForm.Show()
            Else
                ' Unlike the New* methods, this path does not change iChildFormNumber or
                ' boSyncHome.
                Jallavik.Framework.App.BaseApp.ForcedShowForm(findScheda)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same find-or-create pattern as OpenScheda, but matching only frmEditCalcolo children. A
    ''' Scheda and a Calcolo with the same GUID therefore open as separate windows.
    ''' </summary>
    Public Sub OpenCalcolo(ByVal gGUID As System.Guid)
        If gGUID <> Guid.Empty Then
            Dim findCalc As frmEditCalcolo = Nothing
            For Each frm As Form In Me.MdiChildren
                Dim frmCalc As frmEditCalcolo = TryCast(frm, frmEditCalcolo)
                If Not frmCalc Is Nothing Then
                    If frmCalc.GUIDDoc = gGUID Then
                        findCalc = frmCalc
                        Exit For
                    End If
                End If
            Next
            If findCalc Is Nothing Then
                Dim ChildForm As New frmEditCalcolo
                ChildForm.MdiParent = Me
                ChildForm.GUIDDoc = gGUID
                iChildFormNumber += 1
                ChildForm.WindowState = FormWindowState.Maximized
                ChildForm.Show()
            Else
                Jallavik.Framework.App.BaseApp.ForcedShowForm(findCalc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern again, for frmEditRicerca children.
    ''' </summary>
    Public Sub OpenRicerca(ByVal gGUID As System.Guid)
        If gGUID <> Guid.Empty Then
            Dim findCalc As frmEditRicerca = Nothing
            For Each frm As Form In Me.MdiChildren
                Dim frmCalc As frmEditRicerca = TryCast(frm, frmEditRicerca)
                If Not frmCalc Is Nothing Then
                    If frmCalc.GUIDDoc = gGUID Then
                        findCalc = frmCalc
                        Exit For
                    End If
                End If
            Next
            If findCalc Is Nothing Then
                Dim ChildForm As New frmEditRicerca
                ChildForm.MdiParent = Me
                ChildForm.GUIDDoc = gGUID
                iChildFormNumber += 1
                ChildForm.WindowState = FormWindowState.Maximized
                ChildForm.Show()
            Else
                Jallavik.Framework.App.BaseApp.ForcedShowForm(findCalc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Convenience overload that fills in the current company from settings. The full overload
    ''' falls back to these values anyway for empty arguments.
    ''' </summary>
    Public Sub ManageDocuments(ByVal byFilterFlags As enFilterMode, ByVal sFilterText As String)
        ManageDocuments(byFilterFlags, sFilterText, My.Settings.AziendaCorrenteGUID, _
                        My.Settings.AziendaCorrenteCI)
    End Sub

    ''' <summary>
    ''' Ricarica la finestra archivio con il filtro indicato e la porta in primo piano.
    ''' </summary>
    Public Sub ManageDocuments(ByVal byFilterFlags As enFilterMode, ByVal sFilterText As String, ByVal gGUIDAzienda As System.Guid, ByVal sCIAzienda As String)
        ' Either argument can fall back to settings on its own. With (Guid.Empty, "X"), the GUID
        ' comes from settings while the code stays "X". In VB, Nothing = String.Empty is True, so
        ' a Nothing code also falls back.
        If gGUIDAzienda = Guid.Empty Then gGUIDAzienda = My.Settings.AziendaCorrenteGUID
        If sCIAzienda = String.Empty Then sCIAzienda = My.Settings.AziendaCorrenteCI
        ' Reading the property creates the archive window if needed. Reload runs before the window
        ' is shown, so it appears already filtered.
        Me.frmChildMioArchivio.Reload(byFilterFlags, sFilterText, gGUIDAzienda, sCIAzienda)
        Jallavik.Framework.App.BaseApp.ForcedShowForm(Me.frmChildMioArchivio)
    End Sub

    Public Sub OpenHome()
        ' The flag is set before the window is shown, even when the home window already exists.
        boSyncHome = True
        Jallavik.Framework.App.BaseApp.ForcedShowForm(Me.frmMiaHome)
    End Sub

    Public Sub OpenETI()
        Jallavik.Framework.App.BaseApp.ForcedShowForm(Me.frmChildEtichette)
    End Sub

    Public Sub OpenRSS(ByVal sURL As String)
        ' The URL has to be set before RefreshChannel. Each property read returns the same
        ' instance as long as the window is not disposed in between.
        Me.frmChildRSS.URL = sURL
        Jallavik.Framework.App.BaseApp.ForcedShowForm(Me.frmChildRSS)
        Me.frmChildRSS.RefreshChannel()
    End Sub

    Public Sub OpenRubrica()
        Jallavik.Framework.App.BaseApp.ForcedShowForm(Me.frmChildRubrica)
    End Sub

    Public Sub Login()
        Dim frmLoginDlg As New frmLogin
        ' Runs before the modal dialog opens, while the main form is still interactive.
        Me.priRiduciHome()
        frmLoginDlg.ShowDialog(Me)
        ' The company is applied only when the dialog reports ButtonClicked. Otherwise the
        ' previous working company is left unchanged.
        If frmLoginDlg.ButtonClicked Then
            Me.AziendaLavoro(frmLoginDlg.AziendaGUID, frmLoginDlg.AziendaCI)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here in
        ' both outcomes, after its AziendaGUID and AziendaCI have been read.
        frmLoginDlg.Dispose()
    End Sub

#End Region

End Class
