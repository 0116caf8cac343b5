' Edits one exemption calculation held in a typed DataSet, where the header row and its detail
' rows share the docEsenzione table and differ only in GUIDP_Testata. The constructor creates the
' DataSet and calls Init to bind controls; Load then calls Aggiorna, which fills the companies and
' either loads the document named by GUIDDoc or creates one through Nuovo. New rows arrive from
' the companion tool window's eAddRow event and pass through priCheckCompatibility, then
' priAddRow, then priUPDTestata. priUPDTestata re-sums the rows into the header and refreshes the
' shown total through priAggiornaTotale. Binding-source changes set isModi, Salva writes header
' and rows and clears it, and closing asks to save while it is set. Preview, print and PDF export
' go through a lazily built report manager and refuse to run while the calculation is empty.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports System.Text
Imports Jallavik.ADR.Reports
Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.Framework.App.BaseApp
Imports Jallavik.Framework.Core.Log
Imports Jallavik.Framework.UI.Reports
Imports Jallavik.ADR.Datasets

#End Region

''' <summary>
''' One document per form: GUIDDoc identifies the header row in dsADR, and every loop that splits
''' header from detail rows compares each row's GUID with it.
''' </summary>
Public Class frmEditCalcolo

#Region " Control Objects "

        ''' <summary>
        ''' Built on the first preview, print or export with the kind "ESE" and the UI language,
        ''' falling back to "it" when none is set; it is then kept for the form's life, so a report
        ''' chosen once stays chosen for later previews.
        ''' </summary>
        Protected rptManager As absReportMan

#End Region

#Region " Private Fields "

        ''' <summary>
        ''' The form's own DataSet, created in the constructor before Init binds to it; every
        ''' binding source and table adapter here works on it, and edits stay in memory until Salva
        ''' writes them out.
        ''' </summary>
        Private dsADR As adrfuDataSet = Nothing
        Private bsAziende As BindingSource = Nothing
        ''' <summary>
        ''' WithEvents so that CurrentItemChanged on either source marks the document modified;
        ''' bsRighe also drives the delete buttons through PositionChanged.
        ''' </summary>
        Private WithEvents bsDoc As BindingSource
        Private WithEvents bsRighe As BindingSource
        ''' <summary>
        ''' Physical states taken from the application's locale DataSet; AggiungiRiga hands the same
        ''' source to the tool window, and CellEndEdit reads its Position to pick the units of
        ''' measure.
        ''' </summary>
        Private bsStato As BindingSource = Nothing
        ''' <summary>
        ''' Built once by PrintPreview and flagged by boInitPreview; after that, later previews only
        ''' refresh this control instead of choosing a report again.
        ''' </summary>
        Private uPrw As ucPreview
        Private boInitPreview As Boolean = False
        ''' <summary>
        ''' Set to the document code by Aggiorna or Nuovo and handed to the report manager as the
        ''' suggested file name for preview and export.
        ''' </summary>
        Private sDefaultFileName As String = String.Empty
        ''' <summary>
        ''' Recomputed by priAggiornaTotale: true while the shown total is the "N.D." text or "0",
        ''' and while true, preview, print and export only raise a message.
        ''' </summary>
        Private boCalcoloVuoto As Boolean = True
        ''' <summary>
        ''' The add-row tool window, created on the first AggiungiRiga and shown owned by this form;
        ''' its events hand rows back to mioTool_eAddRow and ask for the grid.
        ''' </summary>
        Private WithEvents mioTool As frmToolCalcolo
        ''' <summary>
        ''' Whether the user asked for the tool window; Activated, Deactivate and tab selection show
        ''' or hide it only while this is true, and the window's own eUserDoesNotWantMe clears it.
        ''' </summary>
        Private boUserWantMe As Boolean = False

        ''' <summary>
        ''' Turns true only once the compatibility table holds rows, so the table is read again on
        ''' each check until a fill returns something.
        ''' </summary>
        Private boInitEti As Boolean = False
        Private arrEtiRighe As New ArrayList
        ''' <summary>
        ''' Maps each hazard label found on detail rows to a comma-separated list such as "1203(Riga
        ''' 1), 1170(Riga 2)"; priCheckCompatibilityETI builds it lazily, priAddRow extends it, and
        ''' EliminaRiga sets it to Nothing so it is rebuilt from the remaining rows.
        ''' </summary>
        Private dicEtiRighe As Dictionary(Of String, String)
        ''' <summary>
        ''' TickCount taken in the constructor; Aggiorna stores it in the Interval column of the
        ''' recent-documents entry.
        ''' </summary>
        Private iLastTick As Integer = 0

        'Object properties
        Private gGUID As Guid = Guid.Empty
        ''' <summary>
        ''' Document code shown in the window title; it starts as the localised placeholder and is
        ''' replaced by Aggiorna or Nuovo.
        ''' </summary>
        Private sCI As String = GetString("<senzanome>")
        Private dtDataTestata As Date = Date.MinValue
        ''' <summary>
        ''' Starts True, so the setter ignores the True that binding changes send until Salva has
        ''' set it False once; only a real change updates buttons and title.
        ''' </summary>
        Private boIsModi As Boolean = True

        'Co-Object informations
        Private boInit As Boolean = False

#End Region

#Region " Public Properties "


        ''' <summary>
        ''' Set before the form loads to open an existing document; left Empty, Aggiorna calls
        ''' Nuovo, which assigns a fresh GUID to the same field.
        ''' </summary>
        Public Property GUIDDoc() As Guid
            Get
                Return (gGUID)
            End Get
            Set(ByVal Value As Guid)
                gGUID = Value
            End Set
        End Property

        ''' <summary>
        ''' Read-only outside: only Aggiorna (from the stored row) and Nuovo (a generated code)
        ''' change the value behind it.
        ''' </summary>
        ReadOnly Property CI() As String
            Get
                Return (sCI)
            End Get
        End Property

        ''' <summary>
        ''' Header date; priAddRow copies it into dtDoc of every new detail row.
        ''' </summary>
        ReadOnly Property DataTestata() As Date
            Get
                Return (dtDataTestata)
            End Get
        End Property

        ''' <summary>
        ''' The setter is private and acts only on a real change, keeping the save toolbar button,
        ''' the save menu item and the title in step with the flag.
        ''' </summary>
        Public Property isModi() As Boolean
            Get
                Return (boIsModi)
            End Get
            Private Set(ByVal Value As Boolean)

                If Value <> boIsModi Then

                    boIsModi = Value
                    tbrSaveDoc.Enabled = boIsModi
                    mnuFileSave.Enabled = boIsModi

                    ' Keeps the title from showing a blank code when the stored CI was empty.
                    If String.IsNullOrEmpty(sCI) Then sCI = GetString("<senzanome>")

                    If boIsModi Then
                        ' For example, with sCI "Calcolo5" the title becomes "Calcolo esenzione
                        ' Calcolo5 (modificato)", using the localised texts; after a save it loses
                        ' the last part.
                        Text = GetString("Calcolo esenzione") & " " & sCI & " " & GetString("(modificato)")
                    Else
                        Text = GetString("Calcolo esenzione") & " " & sCI
                    End If
                End If
            End Set
        End Property

#End Region

#Region " Public Methodes "

        ''' <summary>
        ''' Binds every control to dsADR once; any exception is logged and leaves boInit False, so
        ''' the result reports the failure and a later call runs the whole setup again.
        ''' </summary>
        Public Function Init() As Boolean
            If Not boInit Then
                Try
                    'inizializzo le fonti dati
                    bsAziende = New BindingSource
                    ' DataMember is set before DataSource, so the source binds straight to the
                    ' Azienda table of dsADR.
                    bsAziende.DataMember = dsADR.Azienda.TableName
                    bsAziende.DataSource = dsADR

                    ' Gives the hosted combo the form's BindingContext, so it shares bsAziende's
                    ' current position with uAzienda, which is initialised on the same source.
                    comAzienda.ComboBox.BindingContext = BindingContext
                    comAzienda.ComboBox.DataSource = bsAziende
                    comAzienda.ComboBox.DisplayMember = "RagioneSociale"
                    ' Value member GUID matches the SelectedValue binding to GUIDP_Azienda, so
                    ' picking a company writes its GUID into the header row.
                    comAzienda.ComboBox.ValueMember = "GUID"

                    bsStato = New BindingSource
                    bsStato.DataMember = "adrStatoFisicoEsenzione"
                    bsStato.DataSource = BaseApp.Current.LocaleDataSet
                    colStatoFisico.DataSource = bsStato
                    colStatoFisico.DisplayMember = "DS"
                    ' Display and value are both the DS text, so the grid stores the state
                    ' description itself in StatoFisico rather than an ID.
                    colStatoFisico.ValueMember = "DS"
                    colEsenzione.CellTemplate = New EsenzioneCell
                    ' The Esenzione column holds bytes, so 1 and 0 stand for checked and
                    ' unchecked; EsenzioneCell converts the stored byte into a Boolean for
                    ' display.
                    colEsenzione.TrueValue = 1
                    colEsenzione.FalseValue = 0

                    ' Same table as bsDoc; only the filter below separates the rows from the
                    ' header. Made before bsDoc: under Mono, the date picker bound to bsDoc writes
                    ' back while a row is being added, which breaks a filtered view made after it.
                    bsRighe = New BindingSource
                    bsRighe.DataMember = dsADR.docEsenzione.TableName
                    bsRighe.DataSource = dsADR
                    ' Only detail rows have GUIDP_Testata set; the header, whose GUIDP_Testata
                    ' Nuovo leaves null, never appears in the grid.
                    bsRighe.Filter = "GUIDP_Testata is not null"

                    'inizializzo il dataset che mi serve per differire gli update DB
                    bsDoc = New BindingSource
                    ' Unfiltered over the same table, so the text boxes show whichever row is
                    ' current; Aggiorna fills the header before the rows and Nuovo adds it first,
                    ' so the header is the row they edit.
                    bsDoc.DataMember = dsADR.docEsenzione.TableName
                    bsDoc.DataSource = dsADR
                    ' The code commits when the box is validated, the other fields on every
                    ' change; Salva calls ValidateChildren so a code still being typed is
                    ' committed too.
                    txtCI.DataBindings.Add("Text", bsDoc, "CI", True, DataSourceUpdateMode.OnValidation, String.Empty)
                    ' A null dtDOC shows as the current time instead of leaving the picker empty.
                    txtdtDoc.DataBindings.Add("Value", bsDoc, "dtDOC", True, DataSourceUpdateMode.OnPropertyChanged, Now)
                    comAzienda.ComboBox.DataBindings.Add("SelectedValue", bsDoc, "GUIDP_Azienda", True, DataSourceUpdateMode.OnPropertyChanged)
                    uAzienda.getTxtTrasportatore.DataBindings.Add("Text", bsDoc, "Trasportatore", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty)


                    ' Only the designed columns appear; each is tied to its field through the
                    ' DataPropertyName assignments below.
                    grdRighe.AutoGenerateColumns = False
                    grdRighe.DataSource = bsRighe

                    'colonne della griglia
                    Try
                        ' Wrapped on its own so a failure on the custom check box column is only
                        ' logged and the remaining columns still get bound.
                        colEsenzione.DataPropertyName = "Esenzione"
                    Catch ex As Exception
                        BaseApp.Current.GlobalLogger.Append(ex)
                    End Try
                    colCI.DataPropertyName = "CI"
                    colCER.DataPropertyName = "CER"
                    colCERDS.DataPropertyName = "CERDS"
                    colONU.DataPropertyName = "ONU"
                    colONUDS.DataPropertyName = "ONUDS"
                    colClasse.DataPropertyName = "Classe"
                    colGI.DataPropertyName = "GI"
                    colEtichetta1.DataPropertyName = "Etichetta1"
                    colEtichetta2.DataPropertyName = "Etichetta2"
                    colEtichetta3.DataPropertyName = "Etichetta3"
                    colEtichetta4.DataPropertyName = "Etichetta4"
                    colCT.DataPropertyName = "CT"
                    colStatoFisico.DataPropertyName = "StatoFisico"
                    colUMCI.DataPropertyName = "UMCI"
                    colUMDS.DataPropertyName = "UMDS"
                    colQTA.DataPropertyName = "QTA"
                    colCoefficiente.DataPropertyName = "Coefficiente"
                    colQTAMax.DataPropertyName = "QTAMax"
                    colQTACalc.DataPropertyName = "QTACalc"


                    'dati azienda
                    uAzienda.Init(bsAziende)
                    ' Company details are display-only except the carrier, which is bound to the
                    ' header row's Trasportatore field.
                    uAzienda.ReadOnlyTXT = True
                    uAzienda.getTxtTrasportatore.ReadOnly = False

                    boInit = True

                Catch ex As Exception
                    boInit = False
                    BaseApp.Current.GlobalLogger.Append(ex)
                End Try
            End If

            Return (boInit)
        End Function

        ''' <summary>
        ''' Returns True when an existing document was loaded or a new one created; every exception
        ''' is logged, shown through the event manager, and makes it return False.
        ''' </summary>
        Public Function Aggiorna(ByVal boForza As Boolean) As Boolean
            Dim boExit As Boolean = False


            Try
                ' Even when not forced, an empty Azienda table makes the fill start clean;
                ' otherwise fetched rows merge into the ones already there.
                If Not boForza Then boForza = (dsADR.Tables.Item("Azienda").Rows.Count = 0)
                Using adapTable As Datasets.adrfuDataSetTableAdapters.AziendaTableAdapter = New Datasets.adrfuDataSetTableAdapters.AziendaTableAdapter
                    adapTable.ClearBeforeFill = boForza
                    adapTable.Fill(dsADR.Azienda)
                End Using
                ' Sorting after the fill keeps the combo and company panel in name order whether
                ' the table was cleared or merged.
                bsAziende.Sort = " RagioneSociale ASC "

                If GUIDDoc <> Guid.Empty Then
                    Dim rowDoc As Datasets.adrfuDataSet.docEsenzioneRow

                    'apro la testata
                    Using adapTable As New Datasets.adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                        ' Loads the header alone; switching ClearBeforeFill off before the next
                        ' fill makes the detail rows append beside it instead of replacing it.
                        adapTable.FillByGUID(dsADR.docEsenzione, GUIDDoc)

                        adapTable.ClearBeforeFill = False
                        'adesso apro le relative righe
                        adapTable.FillByGUIDTestata(dsADR.docEsenzione, GUIDDoc)


                    End Using

                    ' gGUID is the field behind GUIDDoc, so this finds the header just loaded;
                    ' Nothing means no stored row had that GUID.
                    rowDoc = dsADR.docEsenzione.FindByGUID(gGUID)
                    If Not rowDoc Is Nothing Then
                        If Not rowDoc.IsCINull Then
                            sCI = rowDoc.CI
                            sDefaultFileName = sCI
                        End If

                        If Not rowDoc.IsdtDocNull Then dtDataTestata = rowDoc.dtDoc

                        ' Adds the document to the recent list once: Rows.Find relies on that
                        ' table being keyed by GUID, and an existing entry is left as it is.
                        If BaseApp.Current.LocaleDataSet.Tables.Contains("Recenti") Then
                            Dim tblRecent As DataTable = BaseApp.Current.LocaleDataSet.Tables.Item("Recenti")
                            If tblRecent.Rows.Find(GUIDDoc) Is Nothing Then
                                Dim rowrecent As DataRow
                                rowrecent = tblRecent.NewRow
                                rowrecent.Item("GUID") = rowDoc.GUID
                                ' Tipo gets the row's Stato, which Nuovo sets to "ESE" for
                                ' headers.
                                rowrecent.Item("Tipo") = rowDoc.Stato

                                If Not rowDoc.IsCINull Then
                                    rowrecent.Item("CI") = rowDoc.CI
                                Else
                                    rowrecent.Item("CI") = GetString("<senzanome>")
                                End If
                                rowrecent.Item("dtLastModified") = Now
                                rowrecent.Item("Interval") = iLastTick
                                tblRecent.Rows.Add(rowrecent)

                            End If
                        End If

                    End If

                    ' Runs even when rowDoc is Nothing, which shows the empty-calculation texts.
                    priAggiornaTotale(rowDoc)

                    boExit = True
                Else
                    ' No GUID means a new document; the totals are reset to the empty state since
                    ' it has no rows yet.
                    boExit = Nuovo()
                    priAggiornaTotale(Nothing)

                End If

            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
                ' The message is shown only when Generate reports that one was produced.
                If BaseApp.Current.EventMan.Generate(10329, ex.Message) Then BaseApp.Current.EventMan.Display()
            End Try

            Return (boExit)

        End Function


        ''' <summary>
        ''' Creates and adds a header row only while GUIDDoc is Empty; on an already opened document
        ''' it changes nothing and returns False.
        ''' </summary>
        Public Function Nuovo() As Boolean
            Dim boExit As Boolean = False

            If GUIDDoc = Guid.Empty Then
                dtDataTestata = Now

                Dim rowDoc As Datasets.adrfuDataSet.docEsenzioneRow = dsADR.docEsenzione.NewdocEsenzioneRow
                sCI = GetString("Calcolo")
                Using adapTable As Datasets.adrfuDataSetTableAdapters.QueriesTableAdapter = New Datasets.adrfuDataSetTableAdapters.QueriesTableAdapter
                    Dim iTot As Integer
                    ' Numbering counts stored documents: if getTOTdocEsenzione returns 4, the code
                    ' becomes "Calcolo5" with the localised prefix.
                    iTot = CType(adapTable.getTOTdocEsenzione(), Integer)
                    iTot += 1
                    sCI = sCI & iTot.ToString
                End Using
                rowDoc.CI = sCI
                sDefaultFileName = sCI

                rowDoc.Stato = "ESE"
                rowDoc.dtDoc = dtDataTestata
                rowDoc.dtCreazione = dtDataTestata

                ' A company saved in the settings becomes the header's company with an empty
                ' carrier; with none, both fields stay null and the combo shows no selection.
                If My.Settings.AziendaCorrenteGUID = Guid.Empty Then
                    rowDoc.SetGUIDP_AziendaNull()
                    rowDoc.SetTrasportatoreNull()
                Else
                    rowDoc.GUIDP_Azienda = My.Settings.AziendaCorrenteGUID
                    rowDoc.Trasportatore = String.Empty
                End If


                ' The fresh GUID goes into gGUID, so GUIDDoc is no longer Empty: a second Nuovo
                ' does nothing, and Salva and the row loops find this header.
                gGUID = Guid.NewGuid
                rowDoc.GUID = gGUID

                ' A null GUIDP_Testata marks the row as header, keeping it out of bsRighe's filter
                ' and out of the row sums.
                rowDoc.SetGUIDP_TestataNull()
                If rowDoc.RowState = DataRowState.Detached Then dsADR.docEsenzione.AdddocEsenzioneRow(rowDoc)

                boExit = True
            End If

            Return (boExit)
        End Function

        ''' <summary>
        ''' Commits pending edits, then writes the header and its rows through one adapter; returns
        ''' True on success, and on error its result depends on whether a message was generated for
        ''' callers to show.
        ''' </summary>
        Public Function Salva() As Boolean
            Dim boExit As Boolean = False
            Dim rows() As DataRow
            Dim sFilter As String = String.Empty
            Try
                'chiudo la testata
                ' ValidateChildren and EndEdit hand on what is typed in a box or cell (Mono's Validate does nothing).
                Me.ValidateChildren()
                ' Grid edit is ended before the sources, so a value still in a cell reaches the
                ' row before the source commits it.
                grdRighe.EndEdit()
                bsDoc.EndEdit()
                'salvo la riga attualmente sotto il cursore
                'la riga potrebbe non essere nemmeno stata modificata, ma il DS la segna come tale
                bsRighe.EndEdit()
                Using adapTable As New Datasets.adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                    'testata
                    sFilter = " GUID = '" & GUIDDoc.ToString & "'"
                    rows = dsADR.docEsenzione.Select(sFilter)
                    adapTable.Update(rows)
                    'righe
                    sFilter = " GUIDP_Testata = '" & GUIDDoc.ToString & "'"
                    ' Deleted rows are selected as well, so rows removed through EliminaRiga are
                    ' deleted from the database by the same Update.
                    rows = dsADR.docEsenzione.Select(sFilter, String.Empty, DataViewRowState.CurrentRows Or DataViewRowState.Deleted)
                    adapTable.Update(rows)
                End Using

                ' Runs only after both updates succeed, restoring the plain title and greying the
                ' save commands.
                isModi = False
                boExit = True
            Catch ex As Exception
                'abort update
                BaseApp.Current.GlobalLogger.Append(ex)
                ' Returns False only when Generate produced a message; callers then Display it, as
                ' tbrSaveDoc_Click and FormClosing do.
                boExit = Not BaseApp.Current.EventMan.Generate(10319, ex.Message)
            End Try
            Return (boExit)
        End Function

        ''' <summary>
        ''' Toggles the tool window: the first request creates it, later requests show or hide it,
        ''' and boUserWantMe records the choice for the focus and tab handlers.
        ''' </summary>
        Public Sub AggiungiRiga()
            If Not Me.boUserWantMe Then
                If Me.mioTool Is Nothing Then
                    Me.mioTool = New frmToolCalcolo
                    ' The tool gets the same state list and DataSet before its Init, so its
                    ' lookups match this form's grid.
                    Me.mioTool.bsStato = Me.bsStato
                    Me.mioTool.DataSource = Me.dsADR
                    Me.mioTool.Init()
                    Me.mioTool.Show(Me)
                End If
                Me.mioTool.Visible = True

                Me.boUserWantMe = True
            Else
                Me.mioTool.Visible = False
                Me.boUserWantMe = False
            End If

        End Sub

        ''' <summary>
        ''' Removes the grid's current row after the user answers Yes to the confirmation, then
        ''' rebuilds label data and header totals; with no current row nothing happens.
        ''' </summary>
        Public Sub EliminaRiga()
            'prendo la riga sotto il cursore e la cancello
            If Not bsRighe.Current Is Nothing Then
                BaseApp.Current.EventMan.Generate(10330)
                If BaseApp.Current.EventMan.Display() = enMsgBoxResult.Yes Then
                    ' Pending cell edits are dropped first so they are not committed into the row
                    ' being removed.
                    grdRighe.CancelEdit()
                    bsRighe.RemoveCurrent()
                    ' Dropping the label dictionary makes the next compatibility check rebuild it
                    ' from the rows that remain.
                    If dicEtiRighe IsNot Nothing Then dicEtiRighe.Clear()
                    dicEtiRighe = Nothing
                    priUPDTestata()
                End If
            End If
        End Sub

#End Region

#Region " Private Functions "

        ''' <summary>
        ''' Decides whether the chosen ONU may join this calculation: forbidden or unlisted entries,
        ''' missing or zero transport category and P200 packing are checked in that order, then
        ''' labels against existing rows. Returns True to allow the row, showing a message
        ''' otherwise; P200 and doubtful label pairs let the user confirm.
        ''' </summary>
        Private Function priCheckCompatibility(ByRef rowONU As Datasets.adrfuDataSet.ONURow) As Boolean
            Dim boExit As Boolean = False
            Dim iMsgNum As Integer = 0
            Dim boForse As Boolean = False
            Dim sDettagli As String = String.Empty
            Dim sONU As String = GetString("<sconosciuta>")

            If Not rowONU.IsONUNull Then sONU = rowONU.ONU

            ' A null Divieto gets the same message as the value 255.
            If rowONU.IsDivietoNull Then
                'NON spedita
                iMsgNum = 13255
                sDettagli = GetString("Vedi tabella A.")
            Else
                Select Case rowONU.Divieto
                    Case 0
                        'MAI
                        iMsgNum = 13001
                        sDettagli = GetString("Vedi tabella A.")
                    Case 2
                        'tunnel
                        iMsgNum = 13002
                        sDettagli = GetString("Vedi tabella A.")
                    Case 255
                        'NON presente
                        iMsgNum = 13255
                        sDettagli = GetString("Vedi tabella A.")
                    ' Any Divieto other than 0, 2 and 255 goes on to the transport category
                    ' checks.
                    Case Else
                        'ok, proseguo

                        If rowONU.IsCTNull Then
                            'non in esenzione
                            iMsgNum = 13257
                            sDettagli = GetString("Vedi categoria di trasporto.")
                        ElseIf rowONU.CT = 0 Then
                            'categoria di trasporto 0
                            iMsgNum = 13257
                            sDettagli = GetString("Vedi categoria di trasporto.")
                        ElseIf Not rowONU.IsImballaggioIstruzioniNull AndAlso rowONU.ImballaggioIstruzioni.Contains("P200") Then
                            boForse = True

                            'Istruzione di imballaggio P200
                            iMsgNum = 13200
                            sDettagli = GetString("Vedi 'Istruzione di imballaggio P200' per dettagli.")
                        Else
                            boExit = True
                            ' Labels are compared only when the grid shows rows; the first row
                            ' added has nothing to clash with.
                            If Me.grdRighe.Rows.GetRowCount(DataGridViewElementStates.Displayed) > 0 Then
                                boExit = priCheckCompatibilityETI(rowONU, iMsgNum, boForse, sDettagli)
                            Else
                                boExit = True
                            End If

                        End If


                End Select

            End If

            ' Example: Divieto 1, CT 2, no P200 and an empty grid give True with no message;
            ' Divieto 0 gives False after showing message 13001 with the ONU code.
            If Not boExit Then
                If iMsgNum = 14999 Then
                    If BaseApp.Current.EventMan.Generate(iMsgNum) Then BaseApp.Current.EventMan.Display()
                Else
                    If String.IsNullOrEmpty(sDettagli) Then sDettagli = GetString("Vedi Normativa ADR.")
                    ' Without boForse the message is only informative and the row is refused; with
                    ' it, Yes or OK lets the row through.
                    If Not boForse Then
                        If BaseApp.Current.EventMan.Generate(iMsgNum, sONU, sDettagli) Then BaseApp.Current.EventMan.Display()
                    Else
                        If BaseApp.Current.EventMan.Generate(iMsgNum, sONU, sDettagli) Then
                            Dim iRisp As enMsgBoxResult = BaseApp.Current.EventMan.Display()
                            boExit = (iRisp = enMsgBoxResult.Yes Or iRisp = enMsgBoxResult.OK)
                        End If

                    End If
                End If
            End If

            Return (boExit)
        End Function

        ''' <summary>
        ''' Compares each label of the new ONU with every label already on the detail rows, through
        ''' the compatibility table keyed "new-existing". Code, doubt flag and details go back by
        ''' reference; the result is True only when no pair set a code.
        ''' </summary>
        Private Function priCheckCompatibilityETI(ByRef rowONU As Datasets.adrfuDataSet.ONURow, ByRef iErrore As Integer, ByRef boForse As Boolean, ByRef sDettagli As String) As Boolean
            'check etichetta
            Dim sCI As String

            'carichiamo la tabella aggiornata
            If Not boInitEti Then
                'apro la tabella
                Using adapTable As Datasets.adrfuDataSetTableAdapters.adrCompatibilitaTableAdapter = New Datasets.adrfuDataSetTableAdapters.adrCompatibilitaTableAdapter
                    adapTable.Fill(dsADR.adrCompatibilita)
                End Using
                ' With an empty compatibility table the check is skipped and the row counts as
                ' compatible.
                boInitEti = (dsADR.adrCompatibilita.Rows.Count > 0)
            End If

            If boInitEti Then
                Dim sEti As String
                Dim sCorrentONU As String
                Dim sCorrente As String
                Dim iLoop As Integer
                Dim arrEti As New List(Of String)(4)

                'raccolgo le etichette delle righe gia' inserite, per la verifica
                'della compatibilita' chimica fra colli riuniti nella stessa unita' di trasporto (5.3.2.3.1)

                If dicEtiRighe Is Nothing Then
                    'riprendo le etichette presenti nelle righe in esenzione
                    dicEtiRighe = New Dictionary(Of String, String)

                    For Each rowRighe As Datasets.adrfuDataSet.docEsenzioneRow In dsADR.docEsenzione.Rows
                        With rowRighe
                            ' Deleted rows and the header are skipped; every other row in the
                            ' table belongs to this document.
                            If .RowState <> DataRowState.Deleted AndAlso .GUID <> GUIDDoc Then

                                ' Each entry reads as ONU code with the row code in brackets, or
                                ' the ONU alone when the row has no code.
                                sCorrentONU = If(Not .IsONUNull, .ONU, GetString("<sconosciuto>"))
                                sCI = If(Not .IsCINull, .CI, String.Empty)
                                sCorrente = String.Empty
                                If (Not String.IsNullOrEmpty(sCI)) Then
                                    sCorrente = String.Format("{0}({1})", sCorrentONU, sCI)
                                Else
                                    sCorrente = sCorrentONU
                                End If


                                'scorro le quattro etichette della riga
                                iLoop = 1
                                sEti = String.Empty
                                ' Labels are read in order and the loop stops at the first empty
                                ' one: labels 1 "3" and 2 "8" give both, while an empty label 1
                                ' hides any later label; after the fourth it stops anyway.
                                Do
                                    Select Case iLoop
                                        Case 1
                                            sEti = If(Not .IsEtichetta1Null, .Etichetta1.Trim, String.Empty)
                                        Case 2
                                            sEti = If(Not .IsEtichetta2Null, .Etichetta2.Trim, String.Empty)
                                        Case 3
                                            sEti = If(Not .IsEtichetta3Null, .Etichetta3.Trim, String.Empty)
                                        Case 4
                                            sEti = If(Not .IsEtichetta4Null, .Etichetta4.Trim, String.Empty)
                                    End Select

                                    If sEti <> String.Empty Then
                                        If Not dicEtiRighe.ContainsKey(sEti) Then
                                            ' A label on several rows collects them all, e.g.
                                            ' "1203(Riga 1), 1170(Riga 2)", listed later in the
                                            ' message text.
                                            dicEtiRighe.Add(sEti, sCorrente)
                                        Else
                                            Dim sLoop As String = dicEtiRighe.Item(sEti)
                                            sLoop = sLoop & ", " & sCorrente
                                            dicEtiRighe.Item(sEti) = sLoop
                                        End If

                                        iLoop += 1
                                        If iLoop = 5 Then sEti = String.Empty
                                    End If
                                Loop Until sEti = String.Empty
                            End If
                        End With
                    Next rowRighe

                End If

                'carico le etichette in esame
                'che sono le mie
                arrEti.Clear()
                ' The new row's labels come straight from the ONU record; null labels are left
                ' out.
                With rowONU
                    If Not .IsEtichetta1Null Then arrEti.Add(.Etichetta1.Trim)
                    If Not .IsEtichetta2Null Then arrEti.Add(.Etichetta2.Trim)
                    If Not .IsEtichetta3Null Then arrEti.Add(.Etichetta3.Trim)
                    If Not .IsEtichetta4Null Then arrEti.Add(.Etichetta4.Trim)
                End With

                iErrore = 0
                'eseguo il controllo compatibilita'
                Dim sbTmp As New Text.StringBuilder(1024)
                For Each sRigaEti2 As String In arrEti
                    For Each sEtiRigaPre As String In dicEtiRighe.Keys
                        ' Pairs where either label is "AA" are never looked up.
                        If sRigaEti2 <> "AA" AndAlso sEtiRigaPre <> "AA" Then
                            ' For new label "3" and existing label "8" the lookup key is "3-8";
                            ' the order of the pair is part of the key.
                            Dim sSearchCI As String = sRigaEti2 & "-" & sEtiRigaPre
                            Dim sFilter As String = "CI = '" & sSearchCI & "'"
                            Dim boTR As Boolean = False
                            Dim rows As Datasets.adrfuDataSet.adrCompatibilitaRow()
                            rows = CType(dsADR.adrCompatibilita.Select(sFilter), Datasets.adrfuDataSet.adrCompatibilitaRow())
                            For Each rowComp As Datasets.adrfuDataSet.adrCompatibilitaRow In rows
                                ' Divieto 0 marks a known pair and 255 a doubtful one (a warning
                                ' line, boForse True); other values or no row at all leave boTR
                                ' False, which reports incompatibility.
                                Select Case rowComp.Divieto
                                    Case 0
                                        'mai!
                                        boTR = True
                                    Case 255
                                        'sconosciuto
                                        boTR = True

                                        'setto l'errore a annota ATTENZIONE
                                        iErrore = 14255
                                        sbTmp.AppendLine()
                                        sbTmp.AppendFormat(GetString("- Da verificare: {0} con {1} per ONU {2}."), sRigaEti2, sEtiRigaPre, dicEtiRighe.Item(sEtiRigaPre))
                                        'sono forse compatibili
                                        boForse = True
                                    Case Else
                                        'dati errati
                                End Select
                            Next

                            If Not boTR Then
                                'setto l'errore a alt
                                iErrore = 14002
                                sbTmp.AppendLine()
                                sbTmp.AppendFormat(GetString("- INCOMPATIBILE: {0} con {1} per ONU {2}."), sRigaEti2, sEtiRigaPre, dicEtiRighe.Item(sEtiRigaPre))
                                boForse = False
                                ' Stops comparing this new label with further existing labels; the
                                ' outer loop goes on to the next new label.
                                Exit For
                            End If
                        End If
                    Next
                Next
                ' Every line added above joins into one text, and Trim drops the leading line
                ' break.
                sDettagli = sbTmp.ToString.Trim
            Else
                iErrore = 0
            End If

            Return (iErrore = 0)

        End Function

        ''' <summary>
        ''' Builds one detail row from the chosen ONU, optional CER, state and quantity text, adds
        ''' it to docEsenzione and records its labels in the dictionary; returns False and logs on
        ''' any exception, with the row possibly unadded.
        ''' </summary>
        Private Function priAddRow(ByRef rowCER As Datasets.adrfuDataSet.CERRow, ByRef rowONU As Datasets.adrfuDataSet.ONURow, ByVal iIDStato As Integer, ByVal sQTA As String) As Boolean
            Dim boExit As Boolean = False

            Try
                Dim rowDoc As Datasets.adrfuDataSet.docEsenzioneRow = dsADR.docEsenzione.NewdocEsenzioneRow
                ' The count includes the header: with a header and two rows already present, the
                ' new row is called "Riga 3".
                Dim sCI As String = GetString("Riga") & " " & dsADR.docEsenzione.Rows.Count

                With rowDoc
                    .GUID = Guid.NewGuid
                    .GUIDP_Testata = GUIDDoc
                    .SetGUIDP_AziendaNull()
                    .CI = sCI
                    .Stato = "ROW"
                    .dtDoc = DataTestata

                    If Not rowCER Is Nothing Then
                        .CER = rowCER.CER
                        ' Italian text is used when no language is set or it is "it"; any other
                        ' language takes the English column.
                        .CERDS = If(String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it", rowCER.Rifiuto, rowCER.Waste)
                        .IDCER = rowCER.ID
                    End If


                    .IDONU = rowONU.ID
                    .ONU = rowONU.ONU
                    .ONUDS = If(String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it", rowONU.ONUDS.ToUpperInvariant, rowONU.Description)
                    If Not rowONU.IsClasseNull Then
                        .Classe = rowONU.Classe
                    Else
                        .SetClasseNull()
                    End If
                    If Not rowONU.IsGINull Then
                        .GI = rowONU.GI
                    Else
                        .SetGINull()
                    End If
                    If Not rowONU.IsKemlerNull Then
                        .Kemler = rowONU.Kemler
                    Else
                        .SetKemlerNull()
                    End If
                    If Not rowONU.IsEtichetta1Null Then
                        .Etichetta1 = rowONU.Etichetta1
                    Else
                        .SetEtichetta1Null()
                    End If
                    If Not rowONU.IsEtichetta2Null Then
                        .Etichetta2 = rowONU.Etichetta2
                    Else
                        .SetEtichetta2Null()
                    End If
                    If Not rowONU.IsEtichetta3Null Then
                        .Etichetta3 = rowONU.Etichetta3
                    Else
                        .SetEtichetta3Null()
                    End If
                    If Not rowONU.IsEtichetta4Null Then
                        .Etichetta4 = rowONU.Etichetta4
                    Else
                        .SetEtichetta4Null()
                    End If
                    If Not rowONU.IsCTNull Then
                        .CT = rowONU.CT
                    Else
                        .SetCTNull()
                    End If

                    If Not rowONU.IsCoefficienteNull AndAlso IsNumeric(rowONU.Coefficiente) Then
                        ' A null or non-numeric coefficient gives 0, which later makes QTACalc 0.
                        .Coefficiente = CType(rowONU.Coefficiente, Integer)
                    Else
                        .Coefficiente = 0
                    End If

                    ' A state ID of 0 or less leaves the state and unit fields unset; otherwise
                    ' they are copied from the state row found by key.
                    If iIDStato > 0 Then
                        Dim lrow As DataRow = BaseApp.Current.LocaleDataSet.Tables.Item("adrStatoFisicoEsenzione").Rows.Find(iIDStato)
                        If Not lrow Is Nothing Then
                            .StatoFisico = lrow.Item("DS").ToString
                            .UMCI = lrow.Item("UMci").ToString
                            .UMDS = lrow.Item("UMds").ToString
                        End If
                    End If

                    Dim dQTA As Decimal = 0D
                    ' A non-numeric quantity leaves QTA null; zero or negative numbers are stored
                    ' as 0.
                    If IsNumeric(sQTA) Then
                        dQTA = CType(sQTA, Decimal)
                        If dQTA > 0 Then
                            .QTA = CType(sQTA, Decimal)
                        Else
                            .QTA = 0
                        End If
                    End If

                    If Not rowONU.IsQTAMaxNull AndAlso IsNumeric(rowONU.QTAMax) Then
                        .QTAMax = CType(rowONU.QTAMax, Decimal)
                    Else
                        .SetQTAMaxNull()
                    End If

                    ' Example: QTA 10 with coefficient 3 gives QTACalc 30; a null QTA gives 0.
                    If Not .IsCoefficienteNull And Not .IsQTANull Then
                        .QTACalc = .QTA * CType(.Coefficiente, Decimal)
                    Else
                        .QTACalc = 0
                    End If

                    If Not rowONU.IsDivietoNull Then
                        .Divieto = rowONU.Divieto
                    Else
                        .SetDivietoNull()
                    End If

                    .dtCreazione = Now

                    ' The row joins the calculation only when a state was chosen and the quantity
                    ' is above zero, matching the grid's own rule for the check box.
                    .Esenzione = If(iIDStato > 0 And dQTA > 0, CType(1, Byte), CType(0, Byte))

                End With

                If rowDoc.RowState = DataRowState.Detached Then dsADR.docEsenzione.AdddocEsenzioneRow(rowDoc)

                'aggiorno il dizionario
                Dim iLoop As Integer = 1
                Dim sEti As String = String.Empty
                Dim sONU As String = If(Not rowONU.IsONUNull, rowONU.ONU, GetString("<sconosciuto>"))
                Dim sCorrente As String = String.Empty
                If (Not String.IsNullOrEmpty(sCI)) Then
                    sCorrente = String.Format("{0}({1})", sONU, sCI)
                Else
                    sCorrente = sONU
                End If

                ' If the check never built the dictionary, it starts here with this row's labels
                ' only.
                If dicEtiRighe Is Nothing Then dicEtiRighe = New Dictionary(Of String, String)
                Do
                    Select Case iLoop
                        Case 1
                            sEti = If(Not rowONU.IsEtichetta1Null, rowONU.Etichetta1.Trim, String.Empty)
                        Case 2
                            sEti = If(Not rowONU.IsEtichetta2Null, rowONU.Etichetta2.Trim, String.Empty)
                        Case 3
                            sEti = If(Not rowONU.IsEtichetta3Null, rowONU.Etichetta3.Trim, String.Empty)
                        Case 4
                            sEti = If(Not rowONU.IsEtichetta4Null, rowONU.Etichetta4.Trim, String.Empty)
                    End Select

                    If Not String.IsNullOrEmpty(sEti) Then
                        If Not dicEtiRighe.ContainsKey(sEti) Then
                            dicEtiRighe.Add(sEti, sCorrente)
                        Else
                            Dim sLoop As String = dicEtiRighe.Item(sEti)
                            sLoop = sLoop & ", " & sCorrente
                            dicEtiRighe.Item(sEti) = sLoop
                        End If

                        iLoop += 1
                        If iLoop = 5 Then sEti = String.Empty
                    End If
                Loop Until sEti = String.Empty

                boExit = True

            Catch ex As Exception
                boExit = False
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try

            Return (boExit)

        End Function

        ''' <summary>
        ''' Re-sums the included detail rows into the header: total quantity, total computed
        ''' quantity, common transport category and maximum, and the exemption verdict; returns
        ''' False when the header row cannot be found.
        ''' </summary>
        Private Function priUPDTestata() As Boolean
            Dim iCT As Integer = -1
            Dim iLastCT As Integer = 0
            Dim dQTAMaxR As Decimal = 0
            Dim dQTAMaxT As Decimal = 0
            Dim dQTATOT As Decimal = 0
            Dim dQTACalcT As Decimal = 0
            Dim boExit As Boolean = False
            Dim iLastIDCER As Integer = 0

            'Sum DETTAGLIO delle righe ONU
            'ricalcolo QTATOT
            Dim rowDoc As Datasets.adrfuDataSet.docEsenzioneRow

            For Each rowDettaglio As Datasets.adrfuDataSet.docEsenzioneRow In dsADR.docEsenzione.Rows
                With rowDettaglio
                    ' Only live detail rows count; the IDCER check further down sees every such
                    ' row, included or not.
                    If .RowState <> DataRowState.Deleted AndAlso .GUID <> GUIDDoc Then
                        If Not .IsEsenzioneNull And Not .IsCTNull Then
                            'solo le righe incluse nel calcolo con quantita' valida
                            If .Esenzione = 1 And Not .IsStatoFisicoNull And Not .IsQTANull AndAlso .QTA > 0 Then
                                dQTATOT += .QTA
                                ' A missing QTACalc is filled in on the row itself, coefficient
                                ' times quantity, or 0 without a coefficient.
                                If .IsQTACalcNull Then
                                    If Not .IsCoefficienteNull Then
                                        .QTACalc = CType(.Coefficiente, Decimal) * .QTA
                                    Else
                                        .QTACalc = 0
                                    End If
                                End If

                                dQTACalcT += .QTACalc

                                ' The first included row sets the category and maximum; a later
                                ' row with another category or maximum sets both markers to -1 and
                                ' the maximum to 1000, and since -1 matches no case, the mix
                                ' stays.
                                Select Case iLastCT
                                    Case 0
                                        iCT = .CT
                                        iLastCT = iCT
                                        If Not .IsQTAMaxNull Then
                                            dQTAMaxR = .QTAMax
                                            dQTAMaxT = dQTAMaxR
                                        End If
                                    Case Is > 0
                                        If Not .IsQTAMaxNull Then dQTAMaxR = .QTAMax
                                        If iLastCT <> .CT Or dQTAMaxT <> dQTAMaxR Then
                                            iCT = -1
                                            iLastCT = -1
                                            dQTAMaxR = 1000
                                        End If
                                End Select
                            End If
                        End If

                        If Not .IsIDCERNull Then iLastIDCER = .IDCER

                    End If
                End With
            Next


            ' 255 remains when no row is included, which priAggiornaTotale shows as no row
            ' selected.
            Dim iSETCT As Byte = 255

            ' Example: two CT 2 rows, maximum 333, quantities 100 and 150 give 250, not above 333,
            ' so 1. A CT 2 row (coefficient 3, quantity 100) mixed with a CT 3 row (coefficient 1,
            ' quantity 500) sums 300 plus 500, 800, within 1000, so 1.
            If dQTATOT > 0 Then
                If iCT <> -1 Then
                    Select Case iCT
                        Case 0
                            'CT0
                            iSETCT = 0
                        ' Category 0 is always out of exemption and category 4 always in, whatever
                        ' the quantities.
                        Case 4
                            'CT4
                            iSETCT = 1
                        Case Else
                            'calcolo
                            iSETCT = CByte(If(dQTATOT > dQTAMaxR, 0, 1))
                    End Select
                Else
                    'calcolo
                    iSETCT = CByte(If(dQTACalcT > dQTAMaxR, 0, 1))
                End If
            End If

            rowDoc = dsADR.docEsenzione.FindByGUID(GUIDDoc)

            If Not rowDoc Is Nothing Then
                With rowDoc
                    'storicizzo l'ultimo CER, perche' il sistema lo cancella
                    If iLastIDCER = 0 Then
                        rowDoc.SetIDCERNull()
                    Else
                        rowDoc.IDCER = iLastIDCER
                    End If


                    rowDoc.QTA = dQTATOT
                    rowDoc.QTAMax = dQTAMaxR
                    rowDoc.QTACalc = dQTACalcT
                    rowDoc.Esenzione = iSETCT

                    ' Category 0 or mixed categories leave the header's CT null, and
                    ' priAggiornaTotale then shows the computed total instead of the plain one.
                    If iCT > 0 Then
                        rowDoc.CT = iCT
                    Else
                        rowDoc.SetCTNull()
                    End If

                End With

                priAggiornaTotale(rowDoc)

                boExit = True
            End If

            Return (boExit)

        End Function

        ''' <summary>
        ''' Fills the verdict label and total box from the header row: Esenzione picks the text, and
        ''' the total is QTACalc when CT is null, else QTA; Nothing keeps the empty-calculation
        ''' texts.
        ''' </summary>
        Private Sub priAggiornaTotale(ByRef rowDoc As Datasets.adrfuDataSet.docEsenzioneRow)
            Dim sEsenzione As String = GetString("Calcolo vuoto")
            Dim sQTA As String = GetString("N.D.")

            If Not rowDoc Is Nothing Then

                If Not rowDoc.IsEsenzioneNull Then
                    Select Case rowDoc.Esenzione
                        Case 0
                            sEsenzione = GetString("NON in esenzione parziale per quantità limitate")
                        Case 1
                            sEsenzione = GetString("In esenzione parziale per quantità limitate")
                        Case Else
                            sEsenzione = GetString("Nessuna riga selezionata!")
                    End Select
                End If

                If rowDoc.IsCTNull Then
                    If Not rowDoc.IsQTACalcNull Then
                        'Calcolo Esenzione complesso
                        sQTA = rowDoc.QTACalc.ToString
                    End If
                Else
                    If Not rowDoc.IsQTANull Then
                        'quantita' totale
                        sQTA = rowDoc.QTA.ToString
                    End If
                End If
                ' CER columns are shown only when the header kept a CER ID, so documents without
                ' waste codes hide them.
                colCER.Visible = Not rowDoc.IsIDCERNull
                colCERDS.Visible = colCER.Visible
            End If

            ' The empty flag compares display text: a total of 0 or "N.D." blocks preview, print
            ' and export.
            boCalcoloVuoto = sQTA = GetString("N.D.") Or sQTA = "0"
            labEsenzione.Text = sEsenzione
            txtQTATot.Text = sQTA

        End Sub

        ''' <summary>
        ''' Reloads the stored images into dsADR before each report, so a logo changed through the
        ''' company panel appears in the output.
        ''' </summary>
        Private Sub priupdlogo()

            Using aLogo As New Datasets.adrfuDataSetTableAdapters.fraBLOBTableAdapter
                aLogo.Fill(dsADR.fraBLOB)
            End Using

        End Sub

#End Region

#Region " Private Methodes "


        ''' <summary>
        ''' The tool window follows this form: shown again when it regains focus, hidden when it
        ''' loses it, only if the user wanted it.
        ''' </summary>
        Private Sub frmEditCalcolo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
            If Me.boUserWantMe AndAlso mioTool IsNot Nothing Then
                mioTool.Visible = True
            End If
        End Sub

        Private Sub frmEditCalcolo_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
            If Me.boUserWantMe AndAlso mioTool IsNot Nothing Then
                mioTool.Visible = False
            End If

        End Sub

        ''' <summary>
        ''' With unsaved changes, asks whether to save: Cancel keeps the form open, No closes and
        ''' drops the edits, any other answer saves, and a failed save shows its message and keeps
        ''' the form open.
        ''' </summary>
        Private Sub frmEditCalcolo_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            Dim rispInc As enMsgBoxResult = enMsgBoxResult.Yes

            If isModi Then
                'save record?
                BaseApp.Current.EventMan.Generate(10310, sCI)
                rispInc = BaseApp.Current.EventMan.Display()

                Select Case rispInc
                    Case enMsgBoxResult.Cancel
                        e.Cancel = True

                    Case enMsgBoxResult.No
                        e.Cancel = False

                    Case Else
                        If Not Salva() Then
                            BaseApp.Current.EventMan.Display()
                            e.Cancel = True
                        End If
                End Select

            End If
        End Sub

        ''' <summary>
        ''' Forces a clean reload of the companies and loads or creates the document once the
        ''' controls exist.
        ''' </summary>
        Private Sub frmEditCalcolo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Try
                Aggiorna(True)
            Catch exx As Exception
                BaseApp.Current.GlobalLogger.Append(exx)
                If BaseApp.Current.EventMan.Generate(10329, exx.Message) Then BaseApp.Current.EventMan.Display()
            End Try

        End Sub

        ''' <summary>
        ''' Opens the logo picker on the current logo GUID and company name; the answer and the
        ''' picked GUID go back to the company panel by reference.
        ''' </summary>
        Private Sub uAzienda_eChangeLogo(ByRef iRisp As System.Windows.Forms.DialogResult, ByRef gGUIDNewLogo As System.Guid) Handles uAzienda.eChangeLogo
            Using fPick As New frmProLogo(dsADR)
                fPick.SelectedGUID = gGUIDNewLogo
                fPick.RagioneSociale = uAzienda.RagioneSociale
                iRisp = fPick.ShowDialog(Me)

                gGUIDNewLogo = fPick.SelectedGUID
            End Using

        End Sub

#End Region

#Region " Form Control "

        ''' <summary>
        ''' A failed save leaves its message pending in the event manager; this shows it.
        ''' </summary>
        Private Sub tbrSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrSaveDoc.Click, mnuFileSave.Click
            If Not Salva() Then BaseApp.Current.EventMan.Display()
        End Sub

        Private Sub tbrAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrAddRow.Click, mnuEditAdd.Click
            AggiungiRiga()
        End Sub

        Private Sub tbrDelRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrDelRow.Click, mnuEditDel.Click
            EliminaRiga()
        End Sub

        Private Sub tbrPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrPrint.Click, mnuFilePrint.Click
            If Not PrintMe() Then BaseApp.Current.EventMan.Display()

        End Sub

        ''' <summary>
        ''' Tab index 2 is the preview page.
        ''' </summary>
        Private Sub tbrPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPreview.Click, mnuFilePreview.Click
            ' Selecting the preview page builds it (T1_Selecting); on that page already, it is refreshed.
            If T1.SelectedIndex <> 2 Then
                T1.SelectedIndex = 2
            ElseIf Not PrintPreview() Then
                BaseApp.Current.EventMan.Display()
            End If
        End Sub

        Private Sub tbrPDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrPDF.Click, mnuFilePDF.Click
            If Not ExportMe() Then BaseApp.Current.EventMan.Display()
        End Sub

        ''' <summary>
        ''' Adds a company with a fresh GUID, moves the shared source onto it and unlocks the fields
        ''' for typing; it stays uncommitted until tbrSave or tbrDel.
        ''' </summary>
        Private Sub tbrNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrNew.Click
            Dim drvNew As DataRowView = CType(bsAziende.AddNew(), DataRowView)
            drvNew("GUID") = Guid.NewGuid
            bsAziende.Position = bsAziende.IndexOf(drvNew)
            uAzienda.ReadOnlyTXT = False
        End Sub


        ''' <summary>
        ''' Commits the current company edit, then writes the whole Azienda table, including rows
        ''' added by tbrNew.
        ''' </summary>
        Private Sub tbrSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrSave.Click
            bsAziende.EndEdit()
            Using adapTable As Datasets.adrfuDataSetTableAdapters.AziendaTableAdapter = New Datasets.adrfuDataSetTableAdapters.AziendaTableAdapter
                adapTable.Update(dsADR.Azienda)
            End Using

        End Sub

        ''' <summary>
        ''' Discards the uncommitted edit of the current company; a row just made by tbrNew and not
        ''' yet committed is removed.
        ''' </summary>
        Private Sub tbrDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrDel.Click
            bsAziende.CancelEdit()
        End Sub

#End Region

#Region " Private Form Control "

        Private Sub buInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buInfo.Click
            Windows.Forms.Help.ShowHelp(Me, BaseApp.HelpFile, "adr6_Normativa_93d.htm")

        End Sub

        ''' <summary>
        ''' Resolves the IDs sent by the tool window, fetching ONU or CER rows from the database
        ''' when not cached, then checks, adds and re-sums; an ONU that cannot be found adds
        ''' nothing.
        ''' </summary>
        Private Sub mioTool_eAddRow(ByVal iIDCER As Integer, ByVal iIDONU As Integer, ByVal iIDStato As Integer, ByVal sQTA As String) Handles mioTool.eAddRow
            Dim rowONU As Datasets.adrfuDataSet.ONURow
            Dim rowCER As Datasets.adrfuDataSet.CERRow

            rowONU = dsADR.ONU.FindByID(iIDONU)
            If iIDONU > 0 And rowONU Is Nothing Then
                Using adapTable As New Datasets.adrfuDataSetTableAdapters.ONUTableAdapter
                    ' Fetched rows are appended to the cached table rather than replacing it.
                    adapTable.ClearBeforeFill = False
                    adapTable.FillByID(dsADR.ONU, iIDONU)
                End Using
                rowONU = dsADR.ONU.FindByID(iIDONU)
            End If

            ' A CER ID of 0 or less means the row has no waste code.
            rowCER = If(iIDCER > 0, dsADR.CER.FindByID(iIDCER), Nothing)
            If iIDCER > 0 And rowCER Is Nothing Then
                Using adapTable As New Datasets.adrfuDataSetTableAdapters.CERTableAdapter
                    adapTable.ClearBeforeFill = False
                    adapTable.FillByID(dsADR.CER, iIDCER)
                End Using
                rowCER = dsADR.CER.FindByID(iIDCER)
            End If


            If Not rowONU Is Nothing Then
                'verifico la compatibilita', poi aggiungo la riga e ricalcolo la testata
                If priCheckCompatibility(rowONU) Then
                    ' The header is recalculated only after the row was added.
                    If priAddRow(rowCER, rowONU, iIDStato, sQTA) AndAlso priUPDTestata() Then
                        'OK!
                    End If
                End If
            End If

        End Sub

        ''' <summary>
        ''' The tool window gets this form's grid through the reference argument.
        ''' </summary>
        Private Sub mioTool_eRetrieveGrid(ByRef ctl As System.Windows.Forms.Control) Handles mioTool.eRetrieveGrid
            ctl = grdRighe
        End Sub


        Private Sub mioTool_eUserDoesNotWantMe() Handles mioTool.eUserDoesNotWantMe
            Me.boUserWantMe = False
        End Sub

        ''' <summary>
        ''' Index 0 is the rows page, 1 info and 2 preview; only the rows page allows adding or
        ''' deleting and shows the tool window.
        ''' </summary>
        Private Sub T1_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles T1.Selecting

            If e.Action = System.Windows.Forms.TabControlAction.Selecting Then

                Select Case e.TabPageIndex
                    Case 0
                        'Righe

                        If boUserWantMe AndAlso mioTool IsNot Nothing Then mioTool.Visible = True
                        mnuEditAdd.Enabled = True
                        ' Deleting needs a current row; position -1 means the grid is empty.
                        mnuEditDel.Enabled = (bsRighe.Position >= 0)
                        tbrAddRow.Enabled = True
                        tbrDelRow.Enabled = mnuEditDel.Enabled


                    Case 1
                        'Info
                        If boUserWantMe AndAlso mioTool IsNot Nothing Then mioTool.Visible = False
                        mnuEditAdd.Enabled = False
                        mnuEditDel.Enabled = False
                        tbrAddRow.Enabled = False
                        tbrDelRow.Enabled = False

                    Case 2
                        'Preview
                        If boUserWantMe AndAlso mioTool IsNot Nothing Then mioTool.Visible = False
                        mnuEditAdd.Enabled = False
                        mnuEditDel.Enabled = False
                        tbrAddRow.Enabled = False
                        tbrDelRow.Enabled = False

                        If Not PrintPreview() Then BaseApp.Current.EventMan.Display()
                        ' PrintPreview went back to the lines page: under Mono this selection must then not go on.
                        e.Cancel = (T1.SelectedIndex <> 2)
                End Select
            End If

        End Sub

        Private Sub comAzienda_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comAzienda.SelectedIndexChanged
            ' The company panel is hidden while no company is selected.
            uAzienda.Visible = (comAzienda.SelectedIndex <> -1)

        End Sub

        ''' <summary>
        ''' CurrentItemChanged fires on a field change or a move to another item, and either marks
        ''' the document modified.
        ''' </summary>
        Private Sub bsDoc_CurrentItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsDoc.CurrentItemChanged
            isModi = True


        End Sub

        Private Sub bsRighe_CurrentItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsRighe.CurrentItemChanged
            isModi = True

        End Sub

        Private Sub bsRighe_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsRighe.PositionChanged
            ' Position -1 means no rows, so delete is disabled.
            tbrDelRow.Enabled = (bsRighe.Position >= 0)
            mnuEditDel.Enabled = tbrDelRow.Enabled
        End Sub

        ''' <summary>
        ''' Clicking the Esenzione cell moves focus to CI and back so the check box cell enters
        ''' edit; when the cell is read-only, focus moves to the quantity cell instead.
        ''' </summary>
        Private Sub grdRighe_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRighe.CellContentClick
            Try
                If e.ColumnIndex = Me.colEsenzione.Index Then
                    If Not grdRighe.Rows.Item(e.RowIndex).Cells(Me.colEsenzione.Index).ReadOnly Then
                        'faccio in modo che la cella si trasformi in checkbox

                        'perdo il CI
                        grdRighe.CurrentCell = grdRighe.Rows(e.RowIndex).Cells(colCI.Index)
                        'entra in edit di una cella ed esce quella cliccata
                        grdRighe.CurrentCell = grdRighe.Rows(e.RowIndex).Cells(Me.colEsenzione.Index)
                    Else
                        'perdo il CI, per non mostrare un checkbox se non ci posso scrivere
                        grdRighe.CurrentCell = grdRighe.Rows(e.RowIndex).Cells(colQTA.Index)
                    End If
                End If

            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Clears the row's error text left by CellValidating, then recalculates what depends on
        ''' the edited column; any exception is only logged.
        ''' </summary>
        Private Sub grdRighe_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRighe.CellEndEdit
            Me.grdRighe.Rows(e.RowIndex).ErrorText = String.Empty

            Try
                Select Case e.ColumnIndex
                    Case colEsenzione.Index
                        'ricalcolo tutto a seguito del cambiamento di stato delle esenzioni
                        priUPDTestata()

                    Case colStatoFisico.Index
                        If bsRighe.Position >= 0 AndAlso bsStato.Position >= 0 Then

                            ' Indexes the table's rows by bsStato's position, so it relies on
                            ' bsStato listing that table unsorted and unfiltered.
                            Dim rdic As DataRow = BaseApp.Current.LocaleDataSet.Tables.Item("adrStatoFisicoEsenzione").Rows.Item(bsStato.Position)

                            grdRighe.Item(Me.colUMCI.Index, e.RowIndex).Value = rdic.Item("UMci").ToString
                            grdRighe.Item(Me.colUMDS.Index, e.RowIndex).Value = rdic.Item("UMds").ToString
                        End If
                    Case colQTA.Index
                        'ricalcolo la quantita' calcolata
                        Dim iCgy As Integer = CType(grdRighe.Item(Me.colCoefficiente.Index, e.RowIndex).Value, Integer)
                        Dim dQTA As Decimal = CType(grdRighe.Item(Me.colQTA.Index, e.RowIndex).Value, Decimal)
                        grdRighe.Item(Me.colQTACalc.Index, e.RowIndex).Value = dQTA * CType(iCgy, Decimal)

                        priUPDTestata()
                    Case Else
                        'do nothing
                End Select
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Locks the Esenzione cell unless the row's quantity is a number above zero: quantity 5
        ''' unlocks it, while 0, blank or text locks it.
        ''' </summary>
        Private Sub grdRighe_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRighe.CellEnter
            'devo decidere a questo livello se attivare l'esenzione o meno sulla linea
            If e.RowIndex < 0 Then Exit Sub

            Select Case e.ColumnIndex
                Case colQTA.Index, colEsenzione.Index
                    If Not IsNumeric(grdRighe.Item(Me.colQTA.Index, e.RowIndex).Value) Then
                        'dico al sistema che quella cella non e' editabile
                        grdRighe.Rows(e.RowIndex).Cells(Me.colEsenzione.Index).ReadOnly = True
                    ElseIf CType(grdRighe.Item(Me.colQTA.Index, e.RowIndex).Value, Decimal) <= 0 Then
                        grdRighe.Rows(e.RowIndex).Cells(Me.colEsenzione.Index).ReadOnly = True
                    Else
                        grdRighe.Rows(e.RowIndex).Cells(Me.colEsenzione.Index).ReadOnly = False
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' The column at index 5 is shown in upper case without changing the stored value.
        ''' </summary>
        Private Sub grdRighe_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdRighe.CellFormatting
            Select Case e.ColumnIndex
                Case 5
                    If Not e.Value Is Nothing Then
                        e.Value = e.Value.ToString.ToUpperInvariant
                        e.FormattingApplied = True
                    End If

            End Select
        End Sub

        ''' <summary>
        ''' Checking Esenzione needs a positive numeric quantity, and a quantity must be a number
        ''' above zero; a cancel keeps the cell in edit with the row's error text set.
        ''' </summary>
        Private Sub grdRighe_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdRighe.CellValidating
            Select Case e.ColumnIndex
                Case colEsenzione.Index
                    If CType(e.FormattedValue, Boolean) Then
                        If Not IsNumeric(grdRighe.Item(Me.colQTA.Index, e.RowIndex).Value) Then
                            e.Cancel = True
                            grdRighe.Rows(e.RowIndex).ErrorText = GetString("Non è possibile includere questa riga nel calcolo, la quantità non è impostata su un valore valido")
                        ElseIf CType(grdRighe.Item(Me.colQTA.Index, e.RowIndex).Value, Decimal) <= 0 Then
                            e.Cancel = True
                            grdRighe.Rows(e.RowIndex).ErrorText = GetString("Non è possibile includere questa riga nel calcolo esenzione, la quantità deve essere maggiore di zero")
                        End If
                    End If

                Case colQTA.Index
                    If Not IsNumeric(e.FormattedValue) Then
                        e.Cancel = True
                        grdRighe.Rows(e.RowIndex).ErrorText = GetString("La quantità deve essere un valore numerico")

                    ElseIf CType(e.FormattedValue, Decimal) <= 0 Then
                        e.Cancel = True
                        grdRighe.Rows(e.RowIndex).ErrorText = GetString("La quantità deve essere superiore a zero")

                    End If


            End Select

        End Sub

        ''' <summary>
        ''' Conversion errors in the grid are cancelled silently, so no default error dialog
        ''' appears.
        ''' </summary>
        Private Sub grdRighe_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdRighe.DataError
            e.Cancel = True
        End Sub

        ''' <summary>
        ''' Builds the preview on first use, letting the user choose a report, then only refreshes
        ''' it; an empty calculation, a failed build or an exception return False and go back to the
        ''' rows tab, while declining the report choice goes back but returns True.
        ''' </summary>
        Public Overridable Function PrintPreview() As Boolean
            Dim boExit As Boolean = False

            Try
                If boCalcoloVuoto Then
                    BaseApp.Current.EventMan.Generate(10370)
                Else
                    'verifico che sussistano tutte le condizioni

                    If rptManager Is Nothing Then rptManager = New clReportMan("ESE", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))


                    If Not boInitPreview Then
                        Dim Nomeclasse As String = rptManager.ChooseReport(Me)
                        If Not String.IsNullOrEmpty(Nomeclasse) Then
                            priupdlogo()

                            'special
                            If Nomeclasse.EndsWith(".en") Then
                                Dim ds As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                                rptManager.ReportParameter("LocalisationTable") = ds.Tables.Item("LocalReportESE")
                                rptManager.ReportParameter("LocaleDestination") = "en"
                            Else
                                rptManager.ReportParameter("LocaleDestination") = Nothing
                            End If


                            rptManager.NomeClasse = Nomeclasse
                            rptManager.DataSetSource = dsADR
                            rptManager.DefaultFileName = sDefaultFileName

                            ' The preview control is hosted in P3; a null result leaves
                            ' boInitPreview False so the next preview chooses again.
                            uPrw = CType(rptManager.PrintPreviewControl(P3), ucPreview)
                            boInitPreview = (uPrw IsNot Nothing)
                            boExit = boInitPreview
                        Else
                            T1.SelectedIndex = 0
                            boExit = True
                        End If
                    Else
                        ' The report chosen the first time is kept, only the logos are reloaded
                        ' before the refresh.
                        priupdlogo()
                        uPrw.RefreshReport()
                        boExit = True
                    End If

                End If

            Catch ex As Exception
                boExit = False
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try

            If Not boExit Then T1.SelectedIndex = 0

            Return (boExit)
        End Function

        ''' <summary>
        ''' Asks for a report on every call and prints it; an empty calculation returns False with a
        ''' pending message, and declining the choice returns True with nothing printed.
        ''' </summary>
        Public Overridable Function PrintMe() As Boolean
            Dim blnExit As Boolean = False

            If boCalcoloVuoto Then
                BaseApp.Current.EventMan.Generate(10370)
            Else
                If rptManager Is Nothing Then rptManager = New clReportMan("ESE", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))

                Dim Nomeclasse As String = rptManager.ChooseReport(Me)
                If Not String.IsNullOrEmpty(Nomeclasse) Then
                    priupdlogo()

                    'special
                    If Nomeclasse.EndsWith(".en") Then
                        Dim ds As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                        rptManager.ReportParameter("LocalisationTable") = ds.Tables.Item("LocalReportESE")
                        rptManager.ReportParameter("LocaleDestination") = "en"
                    Else
                        rptManager.ReportParameter("LocaleDestination") = Nothing
                    End If


                    rptManager.NomeClasse = Nomeclasse
                    rptManager.DataSetSource = dsADR
                    blnExit = rptManager.PrintReport()

                Else
                    blnExit = True
                End If
            End If

            Return (blnExit)

        End Function

        ''' <summary>
        ''' Same flow as PrintMe, but sets the suggested file name and exports instead of printing.
        ''' </summary>
        Public Overridable Function ExportMe() As Boolean
            Dim boExit As Boolean = False

            If boCalcoloVuoto Then
                BaseApp.Current.EventMan.Generate(10370)
            Else
                If rptManager Is Nothing Then rptManager = New clReportMan("ESE", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))

                Dim Nomeclasse As String = rptManager.ChooseReport(Me)
                If Not String.IsNullOrEmpty(Nomeclasse) Then
                    priupdlogo()

                    If Nomeclasse.EndsWith(".en") Then
                        Dim ds As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                        rptManager.ReportParameter("LocalisationTable") = ds.Tables.Item("LocalReportESE")
                        rptManager.ReportParameter("LocaleDestination") = "en"
                    Else
                        rptManager.ReportParameter("LocaleDestination") = Nothing
                    End If

                    rptManager.NomeClasse = Nomeclasse
                    rptManager.DataSetSource = dsADR
                    rptManager.DefaultFileName = sDefaultFileName
                    boExit = rptManager.ExportReport(Me)
                Else
                    boExit = True
                End If
            End If

            Return (boExit)

        End Function

#End Region

#Region " Constructor "

        Public Sub New()

            ' InitializeComponent must run before the controls are touched, and dsADR must exist
            ' before Init binds to it.
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()
            T1.BringToFront() ' under Mono the window shows its own bars (no merge): the content goes below them

            'Fix Fonts
            BaseApp.FixDefaultFont(Me.Controls)

            ' Captured once per form and later stored with the recent-documents entry.
            iLastTick = Environment.TickCount

            'qui inizializzo l'interfaccia utente, l'ambiente e tutto quanto mi serve
            dsADR = New Datasets.adrfuDataSet

            'adesso l'inizializzazione propriamente detta
            Init()

        End Sub

#End Region

    ''' <summary>
    ''' The Esenzione cell hands on its byte as a Boolean (TrueValue or not): Mono draws, toggles
    ''' and opens a check box cell only from a Boolean value.
    ''' </summary>
    Private Class EsenzioneCell
        Inherits DataGridViewCheckBoxCell

        ''' <summary>
        ''' A stored 1 becomes True and 0 False, compared through TrueValue; null and DBNull pass
        ''' through unchanged, as does every value while TrueValue is unset.
        ''' </summary>
        Protected Overrides Function GetValue(ByVal rowIndex As Integer) As Object
            Dim o As Object = MyBase.GetValue(rowIndex)
            If o Is Nothing OrElse IsDBNull(o) OrElse TrueValue Is Nothing Then Return o
            Return CInt(o) = CInt(TrueValue)
        End Function
    End Class

End Class
