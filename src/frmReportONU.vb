' Lets the user pick one UN-number entry in the grdONU grid and shows its report in the right
' panel of the conMain splitter. From there the user can print it, export it, copy the grid, or
' turn it into a new docScheda record. The grid drives the form: eAggiornaRiepilogo enables the
' buttons and refreshes the preview, and eSelectionNone disables them and hides the panel.
' PrintPreview, PrintMe and ExportMe share one lazily created rptManager and the report name
' chosen in the constructor. Each first calls priPrepareDataForReport, which reloads the selected
' entry into DataSource. CreaScheda copies entry fields into a docScheda row, saves it and returns
' the GUID that the click handler passes to the MDI parent.
Imports Jallavik.ADR.Datasets
Imports Jallavik.ADR.Datasets.adrfuDataSetTableAdapters
Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Core.Log
Imports Jallavik.Framework.Core.Reports
Imports Jallavik.Framework.UI.Menu

Public Class frmReportONU
    Implements ISupportsEdit

    ''' <summary>
    ''' Shared by the preview, print and export paths and created on first use by whichever of them
    ''' runs first, so its report parameters persist between calls.
    ''' </summary>
    Protected rptManager As Jallavik.Framework.UI.Reports.absReportMan
    Private uPrw As Reports.ucPreview
    ''' <summary>
    ''' Becomes True only once a preview control has been built; after that PrintPreview just
    ''' refreshes it, so report name and parameters are applied only on the first successful
    ''' preview.
    ''' </summary>
    Private boInitPreview As Boolean = False
    ''' <summary>
    ''' Filled by priPrepareDataForReport on every report request; only PrintPreview and ExportMe
    ''' hand it to the report manager.
    ''' </summary>
    Private sDefaultFileName As String = String.Empty
    ''' <summary>
    ''' Set once in the constructor from the localisation, e.g. "rptMateria" or "rptMateria.en".
    ''' </summary>
    Private sDefaultReport As String
    Private dsDataSource As adrfuDataSet = Nothing

    Private boEnableButtons As Boolean = True

    ''' <summary>
    ''' The getter creates an empty dataset when none exists, so assigning Nothing just makes the
    ''' next read start from a fresh one.
    ''' </summary>
    Public Property DataSource() As adrfuDataSet
        Get
            If (dsDataSource Is Nothing) Then
                dsDataSource = New adrfuDataSet
            End If
            Return dsDataSource
        End Get
        Set(ByVal value As adrfuDataSet)
            dsDataSource = value
        End Set
    End Property

    Public Property EnableButtons() As Boolean
        Get
            Return boEnableButtons
        End Get
        Set(ByVal value As Boolean)
            ' Controls are touched only when the flag changes, so a direct change to one of them
            ' (as for buDocMateria on selection) lasts until the flag flips again.
            If boEnableButtons <> value Then
                buDocMateria.Enabled = value
                tbrPDF.Enabled = value
                tbrPreview.Enabled = value
                tbrPrint.Enabled = value
                mnuFilePDF.Enabled = value
                mnuFilePreview.Enabled = value
                mnuFilePrint.Enabled = value
                buCopy.Enabled = value

                boEnableButtons = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns False only when the Try block throws, after logging and showing the exception text
    ''' on "bar"; on success the status message depends on boForza (reloaded when True, loaded when
    ''' False).
    ''' </summary>
    Public Function Aggiorna(ByVal boForza As Boolean) As Boolean
        Dim boOk As Boolean = False
        Try

            boOk = True
        Catch e As Exception
            Jallavik.Framework.App.BaseApp.Current.GlobalLogger.Append(e)
            Jallavik.Framework.App.BaseApp.Current.Indicate("bar", e.ToString())
            boOk = False
        Finally
            If boOk Then
                If boForza Then
                    Jallavik.Framework.App.BaseApp.Current.Indicate("bar", Jallavik.Framework.App.BaseApp.GetString("Dati ADR ricaricati correttamente."))
                Else
                    Jallavik.Framework.App.BaseApp.Current.Indicate("bar", Jallavik.Framework.App.BaseApp.GetString("Dati ADR caricati correttamente."))
                End If
            End If
        End Try
        Return boOk
    End Function

    ''' <summary>
    ''' The GUID is generated up front and returned even when nothing is selected or no row is
    ''' saved, so callers always receive a non-empty value.
    ''' </summary>
    Public Function CreaScheda() As System.Guid
        Dim gdResult As Guid = Guid.NewGuid()
        Dim lstSelection As IList(Of Integer) = grdONU.SelectedItems

        Dim lonuID As Integer = 0
        Dim iQuantiDoc As Integer = 0
        Dim dtScheda As Date = Now
        Dim sCI As String = String.Empty

        ' Only the first selected ID counts; an empty selection leaves lonuID at 0 and skips all
        ' the work below.
        If lstSelection.Count > 0 Then
            lonuID = lstSelection(0)
        End If

        If lonuID > 0 Then
            Dim gdAzienda As Guid = My.Settings.AziendaCorrenteGUID

            Using daTemp As New QueriesTableAdapter()
                ' The current document count numbers the new record: with 41 documents the
                ' reference becomes the translated "Rif." followed by " 42".
                iQuantiDoc = CInt(daTemp.getTOTdocSchedaONU())
            End Using

            ' Loads the entry from the database only when it is not already in the local ONU
            ' table.
            Dim fuRow As adrfuDataSet.ONURow = DataSource.ONU.FindByID(lonuID)
            If fuRow Is Nothing Then
                Using fuON As New ONUTableAdapter()
                    fuON.FillByID(DataSource.ONU, lonuID)
                End Using
            End If

            Dim schedaRow As adrfuDataSet.docSchedaRow = Nothing
            ' Iterates every row currently held in DataSource.ONU, rebuilding schedaRow each time;
            ' only the row built in the last iteration is added at the end.
            For Each riga As adrfuDataSet.ONURow In DataSource.ONU
                Dim sCI_Trans As String = Jallavik.Framework.App.BaseApp.GetString("Rif.") & " " & (iQuantiDoc + 1)
                schedaRow = DataSource.docScheda.NewdocSchedaRow()
                With schedaRow
                    ' With no current company GUID, both company and transporter are stored as
                    ' null; otherwise the transporter starts as an empty string.
                    If gdAzienda = Guid.Empty Then
                        .SetGUIDP_AziendaNull()
                        .SetTrasportatoreNull()
                    Else
                        .GUIDP_Azienda = gdAzienda
                        .Trasportatore = String.Empty
                    End If
                    .GUID = gdResult
                    .CI = sCI_Trans
                    .Locale = Jallavik.Framework.App.BaseApp.Localisation.ToUpperInvariant
                    .Stato = "ON$"
                    .dtDoc = dtScheda
                    .dtCreazione = dtScheda
                    .SetIDCERNull()
                    .SetCERNull()
                    .SetCERDSNull()
                    .SetColoreNull()
                    .SetOdoreNull()
                    .SetNomeTecnicoNull()
                    .SetModTrasportoNull()
                    .SetUltInformazioniNull()
                    .SetGUIDRicercaNull()
                    .SetStatoFisicoNull()
                    .SetCaraPericoloNull()
                    .SetCaraPericoloSecNull()
                End With

                With riga
                    schedaRow.IDONU = .ID
                    schedaRow.ONU = .ONU
                    ' The description is Italian ONUDS when the localisation is empty or "it", and
                    ' Description for any other locale; both are upper-cased. Or evaluates both
                    ' sides, which is harmless here.
                    schedaRow.ONUDS = If(String.IsNullOrEmpty(Jallavik.Framework.App.BaseApp.Localisation) Or Jallavik.Framework.App.BaseApp.Localisation = "it", .ONUDS.ToUpperInvariant(), .Description.ToUpperInvariant())
                    ' Each optional field is copied only when set, so a null on the entry stays
                    ' null on the document instead of throwing on read.
                    If Not .IsClasseNull Then
                        schedaRow.Classe = .Classe
                    Else
                        schedaRow.SetClasseNull()
                    End If
                    If Not .IsGINull() Then
                        schedaRow.GI = .GI
                    Else
                        schedaRow.SetGINull()
                    End If
                    If Not .IsKemlerNull Then
                        schedaRow.Kemler = .Kemler
                    Else
                        schedaRow.SetKemlerNull()
                    End If
                    If Not .IsEtichetta1Null Then
                        schedaRow.Etichetta1 = .Etichetta1
                    Else
                        schedaRow.SetEtichetta1Null()
                    End If
                    If Not .IsEtichetta2Null Then
                        schedaRow.Etichetta2 = .Etichetta2
                    Else
                        schedaRow.SetEtichetta2Null()
                    End If
                    If Not .IsEtichetta3Null Then
                        schedaRow.Etichetta3 = .Etichetta3
                    Else
                        schedaRow.SetEtichetta3Null()
                    End If
                    If Not .IsEtichetta4Null Then
                        schedaRow.Etichetta4 = .Etichetta4
                    Else
                        schedaRow.SetEtichetta4Null()
                    End If
                    If Not .IsCodiceClassificazioneNull Then
                        schedaRow.CodiceClassificazione = .CodiceClassificazione
                    Else
                        schedaRow.SetCodiceClassificazioneNull()
                    End If
                    If Not .IsCodiceRestrizioneGalleriaNull Then
                        schedaRow.CodiceRestrizioneGalleria = .CodiceRestrizioneGalleria
                    Else
                        schedaRow.SetCodiceRestrizioneGalleriaNull()
                    End If
                    If Not .IsDisposizioniSpecialiNull Then
                        schedaRow.DisposizioniSpeciali = .DisposizioniSpeciali

                        ' InStr is 1-based and returns 0 when absent, so "274 580" gives 5 and
                        ' triggers the rule; any text containing "580", such as "5801", also
                        ' matches. Etichetta4 is only filled when the entry has none.
                        If InStr(.DisposizioniSpeciali, "580") > 0 Then
                            If .IsEtichetta4Null Then
                                schedaRow.Etichetta4 = "MC"
                            End If
                        End If
                    Else
                        schedaRow.SetDisposizioniSpecialiNull()
                    End If
                    schedaRow.SetNaturaPericoloNull()
                    schedaRow.SetProtIndividualeNull()
                    schedaRow.SetMisureGeneraleNull()
                    schedaRow.SetMisureSupplementariNull()
                    schedaRow.SetIncendioNull()
                    schedaRow.SetPrimoSoccorsoNull()
                    schedaRow.SetInfoComplementariNull()
                End With
            Next

            ' schedaRow stays Nothing when the ONU table is empty, in which case nothing is added
            ' or saved.
            If Not schedaRow Is Nothing Then
                DataSource.docScheda.AdddocSchedaRow(schedaRow)

                Using daSchede As New docSchedaTableAdapter
                    ' Writes the table's pending changes, including the row just added, to the
                    ' database.
                    daSchede.Update(DataSource.docScheda)
                End Using
            End If
        End If

        Return gdResult
    End Function

    ''' <summary>
    ''' Returns True only when a row is selected and both fills succeed; any exception is logged and
    ''' yields False, which stops every caller before the report runs.
    ''' </summary>
    Private Function priPrepareDataForReport() As Boolean
        Dim boOk As Boolean = False

        Try
            Dim lonuID As Integer = 0
            Dim lstSelection As IList(Of Integer) = grdONU.SelectedItems
            If lstSelection.Count > 0 Then
                lonuID = lstSelection(0)
            End If

            If lonuID > 0 Then
                Using fuON As New ONUTableAdapter
                    ' Both the entry and its Safety rows are refetched by the same ID on each
                    ' call, so the report reflects the database at request time.
                    fuON.FillByID(DataSource.ONU, lonuID)
                End Using
                Using fuSafe As New SafetyTableAdapter
                    fuSafe.FillByID(DataSource.Safety, lonuID)
                End Using

                Dim fuRow As adrfuDataSet.ONURow = DataSource.ONU.FindByID(lonuID)
                If Not (fuRow Is Nothing) AndAlso Not (fuRow.IsONUNull) Then
                    ' Example: an entry whose ONU is "1203" gives the translated "Materia ONU"
                    ' followed by " 1203"; without an ONU value the application's generic "ADR"
                    ' file name is used.
                    sDefaultFileName = Jallavik.Framework.App.BaseApp.GetString("Materia ONU") & " " & fuRow.ONU
                Else
                    sDefaultFileName = Jallavik.Framework.App.BaseApp.GetDefaultFileName("ADR", " ")
                End If

                ' For English the description column is overwritten with Description;
                ' AcceptChanges marks the row unchanged so the edit is not treated as a pending
                ' change.
                If String.Equals(Jallavik.Framework.App.BaseApp.Localisation, "en", StringComparison.OrdinalIgnoreCase) AndAlso Not fuRow Is Nothing Then
                    fuRow.ONUDS = fuRow.Description
                    fuRow.AcceptChanges()
                End If

                boOk = True
            End If
        Catch ex As Exception
            boOk = False
            Jallavik.Framework.App.BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        Return boOk
    End Function

    Public Overridable Function PrintPreview() As Boolean
        Dim boOk As Boolean = False

        Try
            ' Report family "ONU", language taken from the localisation and defaulting to "it"
            ' when empty.
            If rptManager Is Nothing Then rptManager = New Reports.clReportMan("ONU", If(String.IsNullOrEmpty(Jallavik.Framework.App.BaseApp.Localisation), "it", Jallavik.Framework.App.BaseApp.Localisation))
            If priPrepareDataForReport() Then
                If Not boInitPreview Then

                    ' Only report names ending in ".en" get the localisation table and an explicit
                    ' "en" destination; every other name, including other locale suffixes, sends
                    ' Nothing.
                    If sDefaultReport.EndsWith(".en") Then
                        Dim oDataSet As System.Data.DataSet = Jallavik.Framework.App.BaseApp(Of Jallavik.ADR.ADRApp).Current.LocalReportDataSource


                        rptManager.ReportParameter("LocalisationTable") = oDataSet.Tables("LocalReportONU")

                        rptManager.ReportParameter("LocaleDestination") = "en"
                    Else

                        rptManager.ReportParameter("LocaleDestination") = Nothing
                    End If

                    rptManager.NomeClasse = sDefaultReport
                    rptManager.DataSetSource = DataSource
                    rptManager.DefaultFileName = sDefaultFileName

                    ' The preview is hosted in the splitter's second panel; a Nothing result
                    ' leaves boInitPreview False so the next call tries to build it again.
                    uPrw = rptManager.PrintPreviewControl(conMain.Panel2)

                    boInitPreview = uPrw IsNot Nothing

                    boOk = boInitPreview
                Else
                    uPrw.RefreshReport()
                    boOk = True
                End If
            End If
        Catch ex As Exception
            boOk = False
            Jallavik.Framework.App.BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        ' Hides the preview panel whenever this attempt failed, and shows it on success.
        conMain.Panel2Collapsed = Not boOk

        Return boOk
    End Function

    Public Overridable Function PrintMe() As Boolean
        Dim boOk As Boolean = False

        If rptManager Is Nothing Then rptManager = New Reports.clReportMan("ONU", If(String.IsNullOrEmpty(Jallavik.Framework.App.BaseApp.Localisation), "it", Jallavik.Framework.App.BaseApp.Localisation))
        If priPrepareDataForReport() Then
            ' Same parameter setup as the preview; unlike export, no default file name is passed
            ' here.
            If sDefaultReport.EndsWith(".en") Then
                Dim oDataSet As System.Data.DataSet = Jallavik.Framework.App.BaseApp(Of Jallavik.ADR.ADRApp).Current.LocalReportDataSource
                rptManager.ReportParameter("LocalisationTable") = oDataSet.Tables("LocalReportONU")

                rptManager.ReportParameter("LocaleDestination") = "en"
            Else
                rptManager.ReportParameter("LocaleDestination") = Nothing
            End If

            rptManager.NomeClasse = sDefaultReport
            rptManager.DataSetSource = DataSource

            boOk = rptManager.PrintReport()
        End If

        Return boOk
    End Function

    Public Overridable Function ExportMe() As Boolean
        Dim boOk As Boolean = False

        If rptManager Is Nothing Then rptManager = New Reports.clReportMan("ONU", If(String.IsNullOrEmpty(Jallavik.Framework.App.BaseApp.Localisation), "it", Jallavik.Framework.App.BaseApp.Localisation))
        If priPrepareDataForReport() Then
            If sDefaultReport.EndsWith(".en") Then
                Dim oDataSet As System.Data.DataSet = Jallavik.Framework.App.BaseApp(Of Jallavik.ADR.ADRApp).Current.LocalReportDataSource
                rptManager.ReportParameter("LocalisationTable") = oDataSet.Tables("LocalReportONU")

                rptManager.ReportParameter("LocaleDestination") = "en"

            Else
                rptManager.ReportParameter("LocaleDestination") = Nothing

            End If

            rptManager.NomeClasse = sDefaultReport
            rptManager.DataSetSource = DataSource
            rptManager.DefaultFileName = sDefaultFileName

            ' Passes the form itself to the report manager along with the default file name set
            ' above.
            boOk = rptManager.ExportReport(Me)
        End If

        Return boOk
    End Function

    Private Sub buDocMateria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buDocMateria.Click
        ' CreaScheda always returns a new GUID, so the MDI parent (which must be an mdiMain, or
        ' DirectCast throws) opens the record and this form closes.
        Dim gdResult As System.Guid = CreaScheda()
        If gdResult <> Guid.Empty Then
            DirectCast(MdiParent, mdiMain).OpenScheda(gdResult)
            Me.Close()
        End If
    End Sub

    Private Sub buCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buCopy.Click
        Copy()
    End Sub

    Private Sub tbrPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPrint.Click, mnuFilePrint.Click
        If Not PrintMe() Then Jallavik.Framework.App.BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPreview.Click, mnuFilePreview.Click
        ' The preview button toggles: a collapsed panel triggers a preview, an open one is simply
        ' hidden without rebuilding.
        If conMain.Panel2Collapsed Then
            If Not PrintPreview() Then
                Jallavik.Framework.App.BaseApp.Current.EventMan.Display()

                Exit Sub
            End If
        Else
            conMain.Panel2Collapsed = True
        End If
    End Sub

    Private Sub tbrPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPDF.Click, mnuFilePDF.Click
        If Not ExportMe() Then Jallavik.Framework.App.BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub frmCercaONU_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Jallavik.Framework.App.BaseApp.Current.Indicate()
    End Sub

    Private Sub frmCercaONU_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Aggiorna(False)
        ' The flag starts True, so this assignment really runs the setter and disables every
        ' action until the grid reports a selection.
        EnableButtons = False
    End Sub

    Private Sub grdONU_eAggiornaRiepilogo(ByVal sDivieto As String, ByVal sONU As String, ByVal sONUDS As String, ByVal sClasse As String, ByVal sGI As String, ByVal sKemler As String, ByVal sGalleria As String, ByVal sClassificazione As String, ByVal sDisposizioni As String, ByVal sQtaLimitate As String, ByVal sQtaEsenti As String, ByVal sImballaggioIstruzioni As String, ByVal sImballaggioDisposizioniSpeciali As String, ByVal sImballaggioDisposizioniInComune As String, ByVal sCisterneIstruzioni As String, ByVal sCisterneDisposizioniSpeciali As String, ByVal sCisterneADRCodice As String, ByVal sCisterneADRDisposizioniSpeciali As String, ByVal sVeicoliTrasportoInCisterna As String, ByVal sDisposizioniSpecialiColli As String, ByVal sDisposizioniSpecialiRinfusa As String, ByVal sDisposizioniSpecialiCaricoScarico As String, ByVal sDisposizioniSpecialiEsercizio As String, ByVal sDescription As String) Handles grdONU.eAggiornaRiepilogo
        EnableButtons = True

        ' Runs after EnableButtons so this value wins: the document button stays enabled only when
        ' sDivieto is empty or "1", e.g. "0" disables it.
        buDocMateria.Enabled = String.IsNullOrEmpty(sDivieto) Or sDivieto = "1"

        ' Refreshes or builds the preview on every selection change; its result is not checked
        ' here.
        PrintPreview()

        Jallavik.Framework.App.BaseApp.Current.Indicate("RTF_frmCercaONU_grdONU_eAggiornaRiepilogo")
    End Sub

    Private Sub grdONU_eSelectionNone() Handles grdONU.eSelectionNone
        ' With nothing selected all actions are disabled and the preview panel is hidden.
        EnableButtons = False

        conMain.Panel2Collapsed = True
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        conMain.BringToFront() ' under Mono the window shows its own bars (no merge): the content goes below them

        ' Eseguire solo dopo InitializeComponent().
        Jallavik.Framework.App.BaseApp.FixDefaultFont(Me.Controls)

        ' Any non-Italian localisation selects a suffixed report: "EN" gives "rptMateria.en",
        ' while empty or "it" gives plain "rptMateria".
        If Not String.IsNullOrEmpty(Jallavik.Framework.App.BaseApp.Localisation) AndAlso Jallavik.Framework.App.BaseApp.Localisation.ToLowerInvariant <> "it" Then
            sDefaultReport = "rptMateria." & Jallavik.Framework.App.BaseApp.Localisation.ToLowerInvariant
        Else
            sDefaultReport = "rptMateria"
        End If

        ' The preview panel starts hidden until a selection produces a report.
        conMain.Panel2Collapsed = True

        grdONU.Init()

    End Sub


#Region "ISupportsEdit"

    ''' <summary>
    ''' Only copy and show-properties are offered through the edit menu; the other capabilities
    ''' report False and their methods have empty bodies.
    ''' </summary>
    Public ReadOnly Property CanCopy() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.CanCopy
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanCut() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.CanCut
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanDelete() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.CanDelete
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanPaste() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.CanPaste
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanRedo() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.CanRedo
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanSelectAll() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.CanSelectAll
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanShowProperties() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.CanShowProperties
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanUndo() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.CanUndo
        Get
            Return False
        End Get
    End Property

    Public Sub Copy() Implements Jallavik.Framework.UI.Menu.ISupportsEdit.Copy
        Dim iCount As Integer = 0
        Dim iUserFeedback As Jallavik.Framework.Core.Log.enMsgBoxResult = Jallavik.Framework.Core.Log.enMsgBoxResult.Yes

        iCount = grdONU.RowCount

        ' An empty grid raises event 13050 and stops when that event is generated.
        If iCount = 0 Then
            If Jallavik.Framework.App.BaseApp.Current.EventMan.Generate(13050) Then
                Jallavik.Framework.App.BaseApp.Current.EventMan.Display()
                Exit Sub
            End If
        Else
            ' With more than 10 rows, event 13053 is generated and displayed, and the feedback is
            ' forced to No, which skips the copy entirely.
            If iCount > 10 AndAlso Jallavik.Framework.App.BaseApp.Current.EventMan.Generate(13053) Then
                Jallavik.Framework.App.BaseApp.Current.EventMan.Display()

                iUserFeedback = Jallavik.Framework.Core.Log.enMsgBoxResult.No
            End If

            ' Event 13052 is raised only after the grid's Copia returns True.
            If iUserFeedback = Jallavik.Framework.Core.Log.enMsgBoxResult.Yes AndAlso grdONU.Copia Then
                If Jallavik.Framework.App.BaseApp.Current.EventMan.Generate(13052) Then Jallavik.Framework.App.BaseApp.Current.EventMan.Display()
            End If
        End If
    End Sub

    Public Sub Cut() Implements Jallavik.Framework.UI.Menu.ISupportsEdit.Cut

    End Sub

    Public Sub Delete() Implements Jallavik.Framework.UI.Menu.ISupportsEdit.Delete

    End Sub

    Public Sub Paste() Implements Jallavik.Framework.UI.Menu.ISupportsEdit.Paste

    End Sub

    Public Sub Redo() Implements Jallavik.Framework.UI.Menu.ISupportsEdit.Redo

    End Sub

    Public ReadOnly Property RedoVisible() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.RedoVisible
        Get
            Return False
        End Get
    End Property

    Public Sub SelectAll() Implements Jallavik.Framework.UI.Menu.ISupportsEdit.SelectAll

    End Sub

    Public Sub ShowProperties() Implements Jallavik.Framework.UI.Menu.ISupportsEdit.ShowProperties
        ' Opens the preview panel without building or refreshing a report, so it shows whatever
        ' the last preview left there.
        conMain.Panel2Collapsed = False
    End Sub

    Public Sub Undo() Implements Jallavik.Framework.UI.Menu.ISupportsEdit.Undo

    End Sub

    Public ReadOnly Property UndoVisible() As Boolean Implements Jallavik.Framework.UI.Menu.ISupportsEdit.UndoVisible
        Get
            Return False
        End Get
    End Property

#End Region

End Class
