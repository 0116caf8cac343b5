' Provides a search form for ONU entries and builds new docScheda records from them. Selecting a
' row in grdONU raises eAggiornaRiepilogo, which fills the uInfo detail panel and turns the action
' buttons on; clearing the selection turns them off again. The create buttons copy the selected
' ONU into a new docScheda row, save it through a table adapter, open that record in the MDI
' parent and close this form. Print, preview and export all follow the same steps: create the
' report manager once, let the user pick a report, load the ONU and Safety rows into the shared
' DataSource, set the localisation parameters, and hand the dataset to the manager.
Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Core.Log
Imports Jallavik.Framework.Core.Types
Imports Jallavik.Framework.UI.Menu

Public Class frmCercaONU
    Implements ISupportsEdit

    ''' <summary>
    ''' Created on the first print, preview or export and reused after that, so the report list and
    ''' locale chosen at that point stay for the life of the form.
    ''' </summary>
    Protected rptManager As Jallavik.Framework.UI.Reports.absReportMan
    ''' <summary>
    ''' Set by priPrepareDataForReport and read only by ExportMe, which offers it as the export file
    ''' name.
    ''' </summary>
    Private sDefaultFileName As String = String.Empty

    ''' <summary>
    ''' Backing field for DataSource. CreaScheda and the report methods share it, so rows loaded by
    ''' one of them are visible to the other.
    ''' </summary>
    Private dsDataSource As Datasets.adrfuDataSet = Nothing
    Public Property DataSource() As Datasets.adrfuDataSet
        Get
            ' Lazy creation: the first read builds an empty dataset. Setting Nothing makes the
            ' next read build a fresh one.
            If dsDataSource Is Nothing Then
                dsDataSource = New Datasets.adrfuDataSet
            End If
            Return dsDataSource
        End Get
        Set(ByVal value As Datasets.adrfuDataSet)
            dsDataSource = value
        End Set
    End Property

#Region "Aggiorna il documento con gli ultimi dati disponibili"

    ''' <summary>
    ''' Returns the success flag and shows a status-bar message that is worded differently for a
    ''' forced reload (boForza True) and for a plain load.
    ''' </summary>
    Function Aggiorna(ByVal boForza As Boolean) As Boolean
        Dim boRet = False
        Try
            boRet = True
            ' Exit Try still runs the Finally block, so the success message is shown on this path.
            Exit Try
        Catch ex As Exception
            ' On an exception the error is logged, its full text goes to the status bar, and no
            ' success message follows because boRet is False.
            BaseApp.Current.GlobalLogger.Append(ex)
            BaseApp.Current.Indicate("bar", ex.ToString)
            boRet = False
        Finally
            If boRet Then
                If boForza Then
                    BaseApp.Current.Indicate("bar", BaseApp.GetString("Dati ADR ricaricati correttamente."))
                Else
                    BaseApp.Current.Indicate("bar", BaseApp.GetString("Dati ADR caricati correttamente."))
                End If
            End If
        End Try
        Return boRet
    End Function

#End Region

#Region "Gestione della barra di stato ed abilitazione dei pulsanti"

    ''' <summary>
    ''' Starts True to match the designer state of the controls. The Load handler sets it False,
    ''' which actually disables them.
    ''' </summary>
    Private boEnableButtons As Boolean = True

    Public Property EnableButtons() As Boolean
        Get
            Return boEnableButtons
        End Get
        Set(ByVal value As Boolean)
            ' The setter skips all work when the value is unchanged. The field must therefore
            ' reflect the real control state, or a later assignment will be ignored.
            If boEnableButtons = value Then Return
            buDocMateria.Enabled = value
            ' The "new" button is hidden rather than disabled.
            buNewDocMateria.Visible = value
            tbrPDF.Enabled = value
            tbrPreview.Enabled = value
            tbrPrint.Enabled = value
            mnuFilePDF.Enabled = value
            mnuFilePreview.Enabled = value
            mnuFilePrint.Enabled = value
            buCopy.Enabled = value
            boEnableButtons = value
        End Set
    End Property


#End Region

#Region "Creazione delle schede"

    ''' <summary>Crea una nuova scheda dagli ONU selezionati.</summary>
    Public Function CreaScheda() As Guid
        ' The same GUID is written into the new row and returned, so the caller can open the
        ' record by it.
        Dim g As Guid = Guid.NewGuid

        ' Only the first selected ID is used. With no selection lID keeps the default 0 and the
        ' whole body is skipped.
        Dim lstSelected As IList(Of Integer) = grdONU.SelectedItems
        Dim lID As Integer = Nothing
        Dim iTotRif As Integer = 0
        Dim dtNow As Date = Now()
        Dim sCI As String = String.Empty

        If lstSelected.Count > 0 Then
            lID = lstSelected.Item(0)
        End If

        If lID > 0 Then
            ' An empty company GUID leaves GUIDP_Azienda and Trasportatore null. Otherwise the
            ' company is set and Trasportatore becomes an empty string.
            Dim p As Guid = My.Settings.AziendaCorrenteGUID

            Using qTotal As New Datasets.adrfuDataSetTableAdapters.QueriesTableAdapter
                ' The reference label is built from this query result plus one. For example, 41
                ' gives "Rif. 42". CType turns the returned object into an Integer.
                iTotRif = CType(qTotal.getTOTdocSchedaONU(), Integer)
            End Using

            ' The ONU row is read from the database only when it is not already in the in-memory
            ' table, for example after a report loaded it.
            If DataSource.ONU.FindByID(lID) Is Nothing Then
                Using ta As New Datasets.adrfuDataSetTableAdapters.ONUTableAdapter
                    ta.FillByID(DataSource.ONU, lID)
                End Using
            End If

            Dim drDest As Datasets.adrfuDataSet.docSchedaRow = Nothing

            ' Walks every row currently in DataSource.ONU and builds a new row into drDest on each
            ' pass. Only the row built from the last ONU row is added at the end, and earlier ones
            ' are discarded.
            For Each r As Datasets.adrfuDataSet.ONURow In DataSource.ONU
                sCI = BaseApp.GetString("Rif.") & " " & CStr(iTotRif + 1)

                drDest = DataSource.docScheda.NewdocSchedaRow
                With drDest
                    If p = Guid.Empty Then
                        .SetGUIDP_AziendaNull()
                        .SetTrasportatoreNull()
                    Else
                        .GUIDP_Azienda = p
                        .Trasportatore = String.Empty
                    End If

                    .GUID = g
                    .CI = sCI

                    ' The locale is stored in upper case. For example, "en" becomes "EN".
                    .Locale = BaseApp.Localisation.ToUpperInvariant
                    .Stato = "ON$"
                    .dtDoc = dtNow
                    .dtCreazione = dtNow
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

                With r
                    drDest.IDONU = .ID
                    drDest.ONU = .ONU
                    ' Uses the Italian ONUDS text when the localisation is empty or "it", and the
                    ' Description column otherwise. VB's = treats a Nothing string as "", so the
                    ' comparison does not fail when Localisation is Nothing.
                    drDest.ONUDS = If( _
                            String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it", _
                            .ONUDS.ToUpperInvariant, _
                            .Description.ToUpperInvariant)

                    ' Typed-dataset nullable columns throw when read while DBNull, so each one is
                    ' checked first and then either copied or explicitly set null on the new row.
                    If Not .IsClasseNull Then
                        drDest.Classe = .Classe
                    Else
                        drDest.SetClasseNull()
                    End If

                    If Not .IsGINull Then
                        drDest.GI = .GI
                    Else
                        drDest.SetGINull()
                    End If

                    If Not .IsKemlerNull Then
                        drDest.Kemler = .Kemler
                    Else
                        drDest.SetKemlerNull()
                    End If

                    If Not .IsEtichetta1Null Then
                        drDest.Etichetta1 = .Etichetta1
                    Else
                        drDest.SetEtichetta1Null()
                    End If

                    If Not .IsEtichetta2Null Then
                        drDest.Etichetta2 = .Etichetta2
                    Else
                        drDest.SetEtichetta2Null()
                    End If

                    If Not .IsEtichetta3Null Then
                        drDest.Etichetta3 = .Etichetta3
                    Else
                        drDest.SetEtichetta3Null()
                    End If

                    If Not .IsEtichetta4Null Then
                        drDest.Etichetta4 = .Etichetta4
                    Else
                        drDest.SetEtichetta4Null()
                    End If

                    If Not .IsCodiceClassificazioneNull Then
                        drDest.CodiceClassificazione = .CodiceClassificazione
                    Else
                        drDest.SetCodiceClassificazioneNull()
                    End If

                    If Not .IsCodiceRestrizioneGalleriaNull Then
                        drDest.CodiceRestrizioneGalleria = .CodiceRestrizioneGalleria
                    Else
                        drDest.SetCodiceRestrizioneGalleriaNull()
                    End If

                    If Not .IsDisposizioniSpecialiNull Then
                        drDest.DisposizioniSpeciali = .DisposizioniSpeciali
                        ' InStr is a substring match. If DisposizioniSpeciali is "580 650" and the
                        ' source has no Etichetta4, the new row gets Etichetta4 "MC". An existing
                        ' Etichetta4 keeps the value copied above.
                        If InStr(.DisposizioniSpeciali, "580") > 0 Then
                            If .IsEtichetta4Null = True Then drDest.Etichetta4 = "MC"
                        End If
                    Else
                        drDest.SetDisposizioniSpecialiNull()
                    End If

                    ' These text sections are not taken from the ONU row and start null on every
                    ' new record.
                    drDest.SetNaturaPericoloNull()

                    drDest.SetProtIndividualeNull()
                    drDest.SetMisureGeneraleNull()
                    drDest.SetMisureSupplementariNull()

                    drDest.SetIncendioNull()
                    drDest.SetPrimoSoccorsoNull()

                    drDest.SetInfoComplementariNull()
                End With
            Next

            ' drDest stays Nothing when the ONU table is empty, for example when FillByID found no
            ' row, and then nothing is saved.
            If Not drDest Is Nothing Then
                DataSource.docScheda.AdddocSchedaRow(drDest)

                Using ta As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter
                    ' Update writes every pending change in the docScheda table, not just the row
                    ' added here.
                    ta.Update(DataSource.docScheda)
                End Using
            End If
        End If

        Return g
    End Function

#End Region

#Region "Stampa, anteprima, esportazione del documento"

    ''' <summary>
    ''' Loads the ONU and Safety rows for the first selected ID into DataSource and sets the default
    ''' file name. Returns False when nothing is selected or an exception is thrown and logged.
    ''' </summary>
    Private Function priPrepareDataForReport() As Boolean
        Dim boRet As Boolean = False
        Try
            Dim lstSelected As IList(Of Integer) = grdONU.SelectedItems
            Dim lONU As Integer = 0

            If lstSelected.Count > 0 Then
                lONU = lstSelected.Item(0)
            End If

            ' A zero ID means no selection, so the method returns False and the callers skip the
            ' report.
            If lONU > 0 Then
                Using da As New Datasets.adrfuDataSetTableAdapters.ONUTableAdapter
                    da.FillByID(DataSource.ONU, lONU)
                End Using

                Using da As New Datasets.adrfuDataSetTableAdapters.SafetyTableAdapter
                    da.FillByID(DataSource.Safety, lONU)
                End Using

                Dim rONU As Datasets.adrfuDataSet.ONURow = DataSource.ONU.FindByID(lONU)

                If Not rONU.IsONUNull Then
                    ' For example, a row with ONU "1203" gives the file name "Materia ONU 1203",
                    ' passed through GetString for translation.
                    sDefaultFileName = BaseApp.GetString("Materia ONU") & " " & rONU.ONU
                Else
                    sDefaultFileName = BaseApp.GetDefaultFileName("ADR", " ")
                End If

                ' For English, the Italian description is replaced with the English one so that
                ' reports print Description in the ONUDS field.
                If String.Equals(BaseApp.Localisation, "en", StringComparison.OrdinalIgnoreCase) AndAlso rONU IsNot Nothing Then
                    rONU.ONUDS = rONU.Description
                    ' AcceptChanges keeps this in-memory swap from being treated as a pending
                    ' edit.
                    rONU.AcceptChanges()
                End If

                boRet = True
            End If

        Catch ex As Exception
            boRet = False
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
        Return boRet
    End Function

    ''' <summary>Stampa anteprima del documento corrente nel formato scelto.</summary>
    Public Overridable Function PrintPreview() As Boolean
        Dim boOK As Boolean = False

        If rptManager Is Nothing Then
            ' The manager is built with the "ONU" report group and the current localisation,
            ' falling back to "it" when none is set.
            rptManager = New Reports.clReportMan("ONU", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))
        End If

        Dim sNome As String = rptManager.ChooseReport(Me)

        ' AndAlso short-circuits, so no data is loaded when no report name comes back.
        If Not String.IsNullOrEmpty(sNome) AndAlso priPrepareDataForReport() Then

            ' Report names ending in ".en" receive the app's LocalReportONU table and the English
            ' destination locale. Any other name clears the destination locale left over from a
            ' previous run.
            If sNome.EndsWith(".en") Then
                Dim dsLocalisation As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                rptManager.ReportParameter("LocalisationTable") = dsLocalisation.Tables("LocalReportONU")
                rptManager.ReportParameter("LocaleDestination") = "en"
            Else
                rptManager.ReportParameter("LocaleDestination") = Nothing
            End If

            rptManager.NomeClasse = sNome
            rptManager.DataSetSource = DataSource
            boOK = rptManager.PrintPreview(Me)
        End If

        ' Runs after every attempt, whatever report was chosen and whatever the outcome, and
        ' refills ONU and Safety for the current selection. Its result is ignored.
        priPrepareDataForReport()

        Return boOK
    End Function

    ''' <summary>Stampa il documento corrente nel formato scelto.</summary>
    Public Overridable Function PrintMe() As Boolean
        Dim boOK As Boolean = False

        ' Follows the same sequence as PrintPreview, but prints through PrintReport, which takes
        ' no owner form.
        If rptManager Is Nothing Then
            rptManager = New Reports.clReportMan("ONU", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))
        End If

        Dim sNome As String = rptManager.ChooseReport(Me)

        If Not String.IsNullOrEmpty(sNome) AndAlso priPrepareDataForReport() Then

            If sNome.EndsWith(".en") Then
                Dim dsLocalisation As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                rptManager.ReportParameter("LocalisationTable") = dsLocalisation.Tables("LocalReportONU")
                rptManager.ReportParameter("LocaleDestination") = "en"
            Else
                rptManager.ReportParameter("LocaleDestination") = Nothing
            End If

            rptManager.NomeClasse = sNome
            rptManager.DataSetSource = DataSource
            boOK = rptManager.PrintReport()
        End If

        ' Reloads the selected ONU data after printing, as PrintPreview does.
        priPrepareDataForReport()

        Return boOK
    End Function

    ''' <summary>Esporta il documento corrente nel formato scelto.</summary>
    Public Overridable Function ExportMe() As Boolean
        Dim boOK As Boolean = False

        ' Follows the same sequence as PrintPreview. In addition it passes the default file name
        ' computed by the data preparation.
        If rptManager Is Nothing Then
            rptManager = New Reports.clReportMan("ONU", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))
        End If

        Dim sNome As String = rptManager.ChooseReport(Me)

        If Not String.IsNullOrEmpty(sNome) AndAlso priPrepareDataForReport() Then

            If sNome.EndsWith(".en") Then
                Dim dsLocalisation As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                rptManager.ReportParameter("LocalisationTable") = dsLocalisation.Tables("LocalReportONU")
                rptManager.ReportParameter("LocaleDestination") = "en"
            Else
                rptManager.ReportParameter("LocaleDestination") = Nothing
            End If

            rptManager.NomeClasse = sNome
            rptManager.DataSetSource = DataSource
            ' sDefaultFileName is fresh here because priPrepareDataForReport ran in the condition
            ' above.
            rptManager.DefaultFileName = sDefaultFileName
            boOK = rptManager.ExportReport(Me)
        End If

        ' Reloads the selected ONU data after exporting, as PrintPreview does.
        priPrepareDataForReport()

        Return boOK
    End Function

#End Region

#Region "Gestione degli eventi dei controlli"

    ''' <summary>
    ''' Both create buttons share this handler. The form must be hosted in an mdiMain parent,
    ''' because the new record is opened there before this form closes.
    ''' </summary>
    Private Sub buDocMateria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buDocMateria.Click, buNewDocMateria.Click
        Dim g As Guid = CreaScheda()

        If g <> Guid.Empty Then
            CType(Me.MdiParent, mdiMain).OpenScheda(g)
            Me.Close()
        End If
    End Sub

    Private Sub buCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buCopy.Click
        Copy()
    End Sub

    Private Sub tbrDocInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrDocInfo.Click
        ' SuspendUpdate follows the collapsed state, so the info panel is refreshed only while it
        ' is visible.
        conMain.Panel2Collapsed = Not tbrDocInfo.Checked
        uInfo.SuspendUpdate = conMain.Panel2Collapsed
    End Sub

    Private Sub tbrPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPrint.Click, mnuFilePrint.Click
        ' When printing fails, the events queued by the failed operation are shown.
        If Not PrintMe() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPreview.Click, mnuFilePreview.Click
        If Not PrintPreview() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPDF.Click, mnuFilePDF.Click
        If Not ExportMe() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub frmCercaONU_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        BaseApp.Current.Indicate()
    End Sub

    Private Sub frmCercaONU_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the "loaded" message, then disables the actions until a row is selected. Because
        ' the field starts True, this assignment really changes the controls.
        Aggiorna(False)
        EnableButtons = False
    End Sub

    Private Sub grdONU_eAggiornaRiepilogo(ByVal sDivieto As String, ByVal sONU As String, ByVal sONUDS As String, ByVal sClasse As String, ByVal sGI As String, ByVal sKemler As String, ByVal sGalleria As String, ByVal sClassificazione As String, ByVal sDisposizioni As String, ByVal sQtaLimitate As String, ByVal sQtaEsenti As String, ByVal sImballaggioIstruzioni As String, ByVal sImballaggioDisposizioniSpeciali As String, ByVal sImballaggioDisposizioniInComune As String, ByVal sCisterneIstruzioni As String, ByVal sCisterneDisposizioniSpeciali As String, ByVal sCisterneADRCodice As String, ByVal sCisterneADRDisposizioniSpeciali As String, ByVal sVeicoliTrasportoInCisterna As String, ByVal sDisposizioniSpecialiColli As String, ByVal sDisposizioniSpecialiRinfusa As String, ByVal sDisposizioniSpecialiCaricoScarico As String, ByVal sDisposizioniSpecialiEsercizio As String, ByVal sDescription As String) Handles grdONU.eAggiornaRiepilogo
        With uInfo
            ' Updates are suspended while the panel is cleared and refilled, then resumed only if
            ' the panel is visible.
            .SuspendUpdate = True
            .Clear()
            .BoxRifiuto = False

            ' Turns all actions on first; the next line then overrides the create button alone.
            ' boEnableButtons stays True even when that button ends up disabled.
            EnableButtons = True
            ' Creation is allowed only when sDivieto is empty or "1". The "new" button's
            ' visibility follows the same rule.
            buDocMateria.Enabled = (String.IsNullOrEmpty(sDivieto) Or sDivieto = "1")
            buNewDocMateria.Visible = buDocMateria.Enabled

            .Divieto = sDivieto
            .ONU = sONU
            .ONUDS = sONUDS
            .Classe = sClasse
            .GI = sGI
            .Kemler = sKemler
            .CodiceRestrizioneGalleria = sGalleria
            .CodiceClassificazione = sClassificazione
            .DisposizioniSpeciali = sDisposizioni

            .QtaLimitate = sQtaLimitate
            .QtaEsenti = sQtaEsenti

            .ImballaggioIstruzioni = sImballaggioIstruzioni
            .ImballaggioDisposizioniSpeciali = sImballaggioDisposizioniSpeciali
            .ImballaggioDisposizioniInComune = sImballaggioDisposizioniInComune
            .CisterneIstruzioni = sCisterneIstruzioni
            .CisterneDisposizioniSpeciali = sCisterneDisposizioniSpeciali
            .CisterneADRCodice = sCisterneADRCodice
            .CisterneADRDisposizioniSpeciali = sCisterneADRDisposizioniSpeciali
            .VeicoliTrasportoInCisterna = sVeicoliTrasportoInCisterna
            .DisposizioniSpecialiColli = sDisposizioniSpecialiColli
            .DisposizioniSpecialiRinfusa = sDisposizioniSpecialiRinfusa
            .DisposizioniSpecialiCaricoScarico = sDisposizioniSpecialiCaricoScarico
            .DisposizioniSpecialiEsercizio = sDisposizioniSpecialiEsercizio

            BaseApp.Current.Indicate("RTF_frmCercaONU_grdONU_eAggiornaRiepilogo")

            ' Puts SuspendUpdate back to match the panel's collapsed state.
            .SuspendUpdate = conMain.Panel2Collapsed
        End With
    End Sub

    Private Sub grdONU_eSelectionNone() Handles grdONU.eSelectionNone
        ' Losing the selection disables the actions and empties the detail panel.
        EnableButtons = False
        With uInfo
            .SuspendUpdate = True
            .Clear()
            .SuspendUpdate = conMain.Panel2Collapsed
        End With
    End Sub

#End Region

    Public Sub New()

        InitializeComponent()
        ' Keeps the content area above the form's own bars when they are not merged into the
        ' parent.
        conMain.BringToFront() ' under Mono the window shows its own bars (no merge): the content goes below them
        BaseApp.FixDefaultFont(Me.Controls)

        ' The grid is initialised after InitializeComponent has created it.
        grdONU.Init()

        uInfo.NoSelectionMessage = BaseApp.GetString("Seleziona una materia ONU dall'elenco per visualizzarne i dettagli.")
    End Sub

#Region "Interfaccia ISupportsEdit"

    ''' <summary>
    ''' Only Copy and ShowProperties are offered. The other edit commands report False, and their
    ''' methods do nothing.
    ''' </summary>
    Public ReadOnly Property CanCopy() As Boolean Implements ISupportsEdit.CanCopy
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanCut() As Boolean Implements ISupportsEdit.CanCut
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanDelete() As Boolean Implements ISupportsEdit.CanDelete
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanPaste() As Boolean Implements ISupportsEdit.CanPaste
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanRedo() As Boolean Implements ISupportsEdit.CanRedo
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanSelectAll() As Boolean Implements ISupportsEdit.CanSelectAll
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanShowProperties() As Boolean Implements ISupportsEdit.CanShowProperties
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanUndo() As Boolean Implements ISupportsEdit.CanUndo
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Copies the grid rows and reports the result through EventMan. Zero rows raises event 13050
    ''' and copies nothing. More than 10 rows raises 13053, and if that event is generated it is
    ''' displayed and the copy is cancelled. Between 1 and 10 rows are copied directly, and a
    ''' successful Copia raises 13052.
    ''' </summary>
    Public Sub Copy() Implements ISupportsEdit.Copy
        Dim iTot As Integer = 0
        Dim res As enMsgBoxResult = enMsgBoxResult.IDYes

        iTot = grdONU.RowCount

        If iTot = 0 Then
            If BaseApp.Current.EventMan.Generate(13050) Then
                BaseApp.Current.EventMan.Display()
            End If
        Else
            ' For example, 25 rows with event 13053 generated sets res to IDNo, so grdONU.Copia is
            ' never called.
            If iTot > 10 Then
                If BaseApp.Current.EventMan.Generate(13053) Then
                    BaseApp.Current.EventMan.Display()
                    res = enMsgBoxResult.IDNo
                End If
            End If

            If res = enMsgBoxResult.IDYes Then
                If grdONU.Copia Then
                    If BaseApp.Current.EventMan.Generate(13052) Then
                        BaseApp.Current.EventMan.Display()
                    End If
                End If
            End If
        End If
    End Sub

    Public Sub Cut() Implements ISupportsEdit.Cut

    End Sub

    Public Sub Delete() Implements ISupportsEdit.Delete

    End Sub

    Public Sub Paste() Implements ISupportsEdit.Paste

    End Sub

    Public Sub Redo() Implements ISupportsEdit.Redo

    End Sub

    Public ReadOnly Property RedoVisible() As Boolean Implements ISupportsEdit.RedoVisible
        Get
            Return False
        End Get
    End Property

    Public Sub SelectAll() Implements ISupportsEdit.SelectAll

    End Sub

    Public Sub ShowProperties() Implements ISupportsEdit.ShowProperties
        ' Opens the info panel and checks the toolbar button so the two stay in sync.
        ' SuspendUpdate is set here in the same way as in tbrDocInfo_Click.
        conMain.Panel2Collapsed = False
        tbrDocInfo.Checked = True
        uInfo.SuspendUpdate = conMain.Panel2Collapsed
    End Sub

    Public Sub Undo() Implements ISupportsEdit.Undo

    End Sub

    Public ReadOnly Property UndoVisible() As Boolean Implements ISupportsEdit.UndoVisible
        Get
            Return False
        End Get
    End Property

#End Region

End Class
