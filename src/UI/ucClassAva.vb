' Collects a code from grdCER, a code from grdONU, a physical state and primary and secondary
' hazard characteristics, and mirrors each choice into one docScheda row held in dsADR. Control
' events write into that row and then raise eAggiornaRiepilogo so the host can refresh a summary.
' The public setters move the controls rather than the row, so the row changes only through those
' event handlers. Init must run first because it fills the lists that the setters search.
' CreaScheda saves the row after calling CreaRicerca, which saves or updates the docRicerca row
' whose GUID links the two.
Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.ADR.Datasets
Imports Jallavik.ADR.Datasets.adrfuDataSetTableAdapters

Namespace UI
Public Class ucClassAva

    ''' <summary>
    ''' Holds the working rows: CurrentDoc and CurrentCla are created from its tables, and
    ''' CreaScheda fills its ONU table to look up label and classification data.
    ''' </summary>
    Public WithEvents dsADR As New adrfuDataSet

    ''' <summary>
    ''' Caches the GUID of the saved docRicerca row. Once set, every later CreaScheda call reuses it
    ''' instead of creating another search.
    ''' </summary>
    Dim gGUIDRicerca As Guid = Guid.Empty

#Region "EVENTI"
    ' ''Inviati
    Public Event eAggiornaRiepilogo()
    ''' <summary>
    ''' Raised with the raw value from grdONU before any validity check, so the host sees rejected
    ''' codes too.
    ''' </summary>
    Public Event eAggiornaDivieto(ByVal sDivieto As String)

    ' ''Ricevuti
    Private Sub grdCER_eAggiornaRiepilogo(ByVal sCER As String, ByVal sRifiuto As String) Handles grdCER.eAggiornaRiepilogo
        ' The ID comes from the first selected item. If nothing is selected, the previous IDCER
        ' stays in the row while CER and CERDS are overwritten.
        Dim lisIDCER = grdCER.SelectedItems
        If lisIDCER.Count > 0 Then CurrentDoc.IDCER = lisIDCER(0)
        CurrentDoc.CER = sCER
        CurrentDoc.CERDS = sRifiuto
        RaiseEvent eAggiornaRiepilogo()

    End Sub
    Private Sub grdONU_eAggiornaRiepilogo(ByVal sDivieto As String, ByVal sONU As String, ByVal sONUDS As String, ByVal sClasse As String, ByVal sGI As String,
                                          ByVal sKemler As String, ByVal sGalleria As String, ByVal sClassificazione As String,
                                          ByVal sDisposizioni As String, ByVal sQtaLimitate As String,
                                          ByVal sQtaEsenti As String, _
                                          ByVal sImballaggioIstruzioni As String, _
                                          ByVal sImballaggioDisposizioniSpeciali As String, _
                                          ByVal sImballaggioDisposizioniInComune As String, _
                                          ByVal sCisterneIstruzioni As String, _
                                          ByVal sCisterneDisposizioniSpeciali As String, _
                                          ByVal sCisterneADRCodice As String, _
                                          ByVal sCisterneADRDisposizioniSpeciali As String, _
                                          ByVal sVeicoliTrasportoInCisterna As String, _
                                          ByVal sDisposizioniSpecialiColli As String, _
                                          ByVal sDisposizioniSpecialiRinfusa As String, _
                                          ByVal sDisposizioniSpecialiCaricoScarico As String, _
                                          ByVal sDisposizioniSpecialiEsercizio As String, _
                                          ByVal sDescription As String) Handles grdONU.eAggiornaRiepilogo

        ' Raised before the row is touched, so handlers of eAggiornaDivieto still see the previous
        ' UN data in CurrentDoc.
        RaiseEvent eAggiornaDivieto(sDivieto)

        '''Update SOLO per codici validi
        If sDivieto = String.Empty Or sDivieto = "1" Then
            ' Only an empty sDivieto or "1" counts as usable. Any other value clears every
            ' UN-related field below, so the row never keeps UN data that was rejected.
            Dim lisIDONU = grdONU.SelectedItems
            If lisIDONU.Count > 0 Then CurrentDoc.IDONU = lisIDONU(0)
            CurrentDoc.ONU = sONU
            ' The description is stored upper-cased with invariant culture, whatever case the grid
            ' supplies.
            CurrentDoc.ONUDS = sONUDS.ToUpperInvariant
            CurrentDoc.Classe = sClasse
            CurrentDoc.GI = sGI
            CurrentDoc.Kemler = sKemler
            CurrentDoc.CodiceRestrizioneGalleria = sGalleria
            CurrentDoc.CodiceClassificazione = sClassificazione
            CurrentDoc.DisposizioniSpeciali = sDisposizioni
            ' These go through the private setters, which write to rowCurrentDoc directly. Reading
            ' CurrentDoc above has already created that row, so it is not Nothing here.
            QtaLimitate = sQtaLimitate
            QtaEsenti = sQtaEsenti

        Else
            CurrentDoc.SetIDONUNull()
            CurrentDoc.SetONUNull()
            CurrentDoc.SetONUDSNull()
            CurrentDoc.SetClasseNull()
            CurrentDoc.SetGINull()
            CurrentDoc.SetKemlerNull()
            CurrentDoc.SetCodiceRestrizioneGalleriaNull()
            CurrentDoc.SetCodiceClassificazioneNull()
            CurrentDoc.SetDisposizioniSpecialiNull()
            CurrentDoc.SetQTALimitateNull()
            CurrentDoc.SetQTAEsentiNull()
        End If
        RaiseEvent eAggiornaRiepilogo()

    End Sub
    Private Sub comStatoFisicoCER_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comStatoFisicoCER.SelectedIndexChanged
        '''Update 
        CurrentDoc.StatoFisico = comStatoFisicoCER.Text
        RaiseEvent eAggiornaRiepilogo()
    End Sub
    ''' <summary>
    ''' Items are built in Init as CI &amp; " - " &amp; DS, so the code is the text before the first
    ''' space. For example, "3 - text" gives IndexOf(" ") = 1 and Substring(0, 1) = "3".
    ''' </summary>
    Private Sub comCara_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comCara.SelectedIndexChanged
        Dim sCara = comCara.Text
        ' The field is cleared first, so an empty selection leaves CaraPericolo null. In that case
        ' no summary event is raised.
        CurrentDoc.SetCaraPericoloNull()
        If String.IsNullOrEmpty(sCara) Then Exit Sub
        Dim sIDCara = sCara.Substring(0, sCara.IndexOf(" "))
        If Not String.IsNullOrEmpty(sIDCara) Then
            CurrentDoc.CaraPericolo = sIDCara
            RaiseEvent eAggiornaRiepilogo()
        End If

    End Sub
    ''' <summary>
    ''' ItemCheck fires before the check state changes, which is why e.NewValue decides whether the
    ''' code is added or removed. The list keeps each code at most once.
    ''' </summary>
    Private Sub lisCara_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lisCara.ItemCheck
        Dim sIDCara = lisCara.Items(e.Index).ToString
        sIDCara = sIDCara.Substring(0, sIDCara.IndexOf(" "))
        If e.NewValue = CheckState.Checked Then
            If Not lisCPSec.Contains(sIDCara) Then
                lisCPSec.Add(sIDCara)
                ' Emptying the cache makes the CPSec getter rebuild the joined string from
                ' lisCPSec on its next read.
                stmpCPSec = String.Empty
            End If
        Else
            If lisCPSec.Contains(sIDCara) Then
                lisCPSec.Remove(sIDCara)
                stmpCPSec = String.Empty
            End If
        End If
        'Update
        RaiseEvent eAggiornaRiepilogo()
    End Sub

#End Region

    ''' <summary>
    ''' Setting this enables or disables the two grids, both combo boxes and the list together. The
    ''' stored flag is returned unchanged.
    ''' </summary>
    Public Property ReadOnlyTXT As Boolean
        Set(value As Boolean)
            boReadOnly = value
            grdCER.Enabled = Not boReadOnly
            comStatoFisicoCER.Enabled = Not boReadOnly
            comCara.Enabled = Not boReadOnly
            lisCara.Enabled = Not boReadOnly
            grdONU.Enabled = Not boReadOnly

        End Set
        Get
            Return boReadOnly
        End Get
    End Property
    Dim boReadOnly As Boolean = False
    Dim rowCurrentCla As adrfuDataSet.docRicercaRow = Nothing
    ''' <summary>
    ''' Created lazily as a new detached row of docRicerca unless Init supplied an existing row. The
    ''' getter never returns Nothing.
    ''' </summary>
    Public ReadOnly Property CurrentCla As adrfuDataSet.docRicercaRow
        Get
            If rowCurrentCla Is Nothing Then rowCurrentCla = dsADR.docRicerca.NewdocRicercaRow
            Return rowCurrentCla
        End Get
    End Property
    Dim rowCurrentDoc As adrfuDataSet.docSchedaRow = Nothing
    ''' <summary>
    ''' Created lazily as a new detached docScheda row on first access. The read-only properties
    ''' below test rowCurrentDoc instead, so reading them never creates the row.
    ''' </summary>
    Public ReadOnly Property CurrentDoc As adrfuDataSet.docSchedaRow
        Get
            If rowCurrentDoc Is Nothing Then rowCurrentDoc = dsADR.docScheda.NewdocSchedaRow
            Return rowCurrentDoc
        End Get
    End Property
    ''' <summary>
    ''' The setter does not write the row. It adds " ID = value" as the grid's WhereADD and calls
    ''' Filtra(True); the row gets IDCER only when the grid raises eAggiornaRiepilogo.
    ''' </summary>
    Public Property IDCER As Integer
        Set(value As Integer)
            grdCER.WhereADD = " ID = " & value
            grdCER.Filtra(True)

        End Set
        Get
            ' Assigning to the property name sets the return value, so Exit Property returns 0
            ' when no row exists yet or the field is null.
            IDCER = 0
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsIDCERNull Then IDCER = rowCurrentDoc.IDCER
        End Get
    End Property
    ''' <summary>
    ''' Works like IDCER for grdONU. The row gets IDONU only through the grdONU event handler, and
    ''' only for an accepted sDivieto.
    ''' </summary>
    Public Property IDONU As Integer
        Set(value As Integer)
            grdONU.WhereADD = " ID = " & value
            grdONU.Filtra(True)

        End Set
        Get
            IDONU = 0
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsIDONUNull Then IDONU = rowCurrentDoc.IDONU

        End Get
    End Property
    ''' <summary>
    ''' The setter hands the code to grdCER.CI and calls Filtra() without an argument, unlike the ID
    ''' setter. The getter reads the row.
    ''' </summary>
    Public Property CER As String
        Set(value As String)
            grdCER.CI = value
            grdCER.Filtra()
        End Set
        Get
            CER = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsCERNull Then CER = rowCurrentDoc.CER

        End Get
    End Property

    Public ReadOnly Property CERDS As String
        Get
            CERDS = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsCERDSNull Then CERDS = rowCurrentDoc.CERDS
        End Get
    End Property

    ''' <summary>
    ''' Exact text match against the list loaded in Init. No match gives index -1, which clears the
    ''' selection. A change of selection runs comStatoFisicoCER_SelectedIndexChanged, which copies
    ''' the text into the row.
    ''' </summary>
    Public Property StatoFisico As String
        Set(value As String)
            Dim iIDX As Integer = -1
            For i As Integer = 0 To comStatoFisicoCER.Items.Count - 1
                If comStatoFisicoCER.Items(i).ToString = value Then
                    iIDX = i
                    Exit For
                End If
            Next
            comStatoFisicoCER.SelectedIndex = iIDX
        End Set
        Get
            StatoFisico = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsStatoFisicoNull Then StatoFisico = rowCurrentDoc.StatoFisico

        End Get
    End Property
    ''' <summary>
    ''' Matches by prefix so that a bare code such as "3" selects the item "3 - text". A change of
    ''' selection then runs comCara_SelectedIndexChanged, which stores the code.
    ''' </summary>
    Public Property CP As String
        Set(value As String)
            Dim iIDX As Integer = -1
            For i As Integer = 0 To comCara.Items.Count - 1
                ' The first item whose text starts with value is chosen; an empty value chooses
                ' none. value must not be longer than any item text it is compared with, or
                ' Substring throws.
                If value <> String.Empty AndAlso comCara.Items(i).ToString.Substring(0, value.Length) = value Then
                    iIDX = i
                    Exit For
                End If
            Next
            comCara.SelectedIndex = iIDX
        End Set
        Get
            CP = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsCaraPericoloNull Then CP = rowCurrentDoc.CaraPericolo

        End Get
    End Property
    ''' <summary>
    ''' Codes of the checked secondary characteristics, kept in the order they were checked.
    ''' </summary>
    Dim lisCPSec As New List(Of String)
    ''' <summary>
    ''' Cached result of the CPSec getter. An empty string means it must be rebuilt.
    ''' </summary>
    Dim stmpCPSec As String = String.Empty
    ''' <summary>
    ''' Round-trips as codes joined by "&amp;" with a trailing "&amp;": checking "3" then "8" gives
    ''' "3&amp;8&amp;". The setter splits on "&amp;" and drops empty entries, so that trailing
    ''' separator is harmless.
    ''' </summary>
    Public Property CPSec As String
        Set(value As String)
            ''Reset
            stmpCPSec = String.Empty
            lisCPSec.Clear()
            lisCara.ClearSelected()
            ' Only a value containing "&" is split. The getter always adds a trailing "&", so its
            ' own output is accepted here.
            If value.Contains("&") Then lisCPSec.AddRange(value.Split(New Char() {"&"c}, StringSplitOptions.RemoveEmptyEntries))
            For i As Integer = 0 To lisCara.Items.Count - 1
                Dim sRow As String = lisCara.Items(i).ToString
                Dim sIDCara = sRow.Substring(0, sRow.IndexOf(" "))
                ' Checking an item raises ItemCheck, which finds the code already in lisCPSec and
                ' leaves the list unchanged, apart from raising eAggiornaRiepilogo.
                If lisCPSec.Contains(sIDCara) Then lisCara.SetItemChecked(i, True)
            Next

        End Set
        Get
            ' Rebuilt only while the cache is empty. Every change to lisCPSec empties the cache,
            ' so a stale value is not returned.
            If Me.stmpCPSec = String.Empty Then
                For Each itm In Me.lisCPSec
                    If itm <> String.Empty Then stmpCPSec &= itm & "&"
                Next
            End If
            Return stmpCPSec
        End Get
    End Property
    ''' <summary>
    ''' Works like CER: the setter filters grdONU by code, and the getter reads the row.
    ''' </summary>
    Public Property ONU As String
        Set(value As String)
            grdONU.CI = value
            grdONU.Filtra()
        End Set
        Get
            ONU = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsONUNull Then ONU = rowCurrentDoc.ONU

        End Get
    End Property
    Public ReadOnly Property Classe As String

        Get
            Classe = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsClasseNull Then Classe = rowCurrentDoc.Classe

        End Get
    End Property
    Public ReadOnly Property ONUDS As String
        Get
            ONUDS = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsONUDSNull Then ONUDS = rowCurrentDoc.ONUDS
        End Get
    End Property


    Public ReadOnly Property CodiceClassificazione As String
        Get
            CodiceClassificazione = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsCodiceClassificazioneNull Then CodiceClassificazione = rowCurrentDoc.CodiceClassificazione
        End Get
    End Property
    Public ReadOnly Property GI As String
        Get
            GI = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsGINull Then GI = rowCurrentDoc.GI
        End Get
    End Property

    Public ReadOnly Property DisposizioniSpeciali As String
        Get
            DisposizioniSpeciali = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsDisposizioniSpecialiNull Then DisposizioniSpeciali = rowCurrentDoc.DisposizioniSpeciali
        End Get

    End Property
    ''' <summary>
    ''' The setter is private and is called only from the grdONU handler, after CurrentDoc has
    ''' created the row. The getter returns empty while no row exists.
    ''' </summary>
    Public Property QtaLimitate As String
        Get
            QtaLimitate = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsQTALimitateNull Then QtaLimitate = rowCurrentDoc.QTALimitate

        End Get
        Private Set(value As String)
            rowCurrentDoc.QTALimitate = value
        End Set
    End Property
    Public Property QtaEsenti As String
        Get
            QtaEsenti = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsQTAEsentiNull Then QtaEsenti = rowCurrentDoc.QTAEsenti
        End Get

        Private Set(value As String)
            rowCurrentDoc.QTAEsenti = value
        End Set
    End Property

    Public ReadOnly Property CodiceRestrizioneGalleria As String
        Get
            CodiceRestrizioneGalleria = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsCodiceRestrizioneGalleriaNull Then CodiceRestrizioneGalleria = rowCurrentDoc.CodiceRestrizioneGalleria
        End Get

    End Property

    Public ReadOnly Property Kemler As String
        Get
            Kemler = String.Empty
            If rowCurrentDoc Is Nothing Then Exit Property
            If Not rowCurrentDoc.IsKemlerNull Then Kemler = rowCurrentDoc.Kemler
        End Get

    End Property


    ''' <summary>
    ''' Guards Init so the lists are loaded and the row is restored only once per control instance.
    ''' </summary>
    Dim boInit As Boolean = False

    Public Function Init() As Boolean
        ' Runs the full Init without a search row, so only the lists are loaded.
        If Not boInit Then Init(Nothing)
        Return boInit
    End Function

    ''' <summary>
    ''' The lists must be filled before the property setters below, because those setters search the
    ''' list items.
    ''' </summary>
    Public Function Init(ByRef rowClaREF As adrfuDataSet.docRicercaRow) As Boolean
        If Not boInit Then

            ''Caricamento Liste
            Dim tabPericoli As DataTable = BaseApp.Current.LocaleDataSet.Tables("adrPericolo")
            Dim tabSFCER As DataTable = BaseApp.Current.LocaleDataSet.Tables("adrStatoFisicoCER")
            For Each rw As DataRow In tabPericoli.Rows


                ' Both hazard lists get the same "CI - DS" text, which is what the code-extraction
                ' Substring(0, IndexOf(" ")) in the handlers and in CPSec relies on.
                lisCara.Items.Add(rw.Item("CI").ToString & " - " & rw.Item("DS").ToString)
                comCara.Items.Add(rw.Item("CI").ToString & " - " & rw.Item("DS").ToString)

            Next
            For Each rw As DataRow In tabSFCER.Rows
                comStatoFisicoCER.Items.Add(rw.Item("DS").ToString)
            Next

            If Not rowClaREF Is Nothing Then
                ' From here CurrentCla is the caller's row, so CreaRicerca updates it in place
                ' instead of making a new one while it is attached.
                rowCurrentCla = rowClaREF
                With rowClaREF
                    ' Each setter moves a control. The control's event then writes the value into
                    ' CurrentDoc, so the document row is rebuilt from the search row through the
                    ' same path as user input.
                    If Not .IsStatoFisicoNull Then Me.StatoFisico = .StatoFisico
                    If Not .IsCaraPericoloNull Then Me.CP = .CaraPericolo
                    If Not .IsCaraPericoloSecNull Then Me.CPSec = .CaraPericoloSec
                    If Not .IsIDCERNull Then Me.IDCER = .IDCER
                    If Not .IsIDONUNull Then Me.IDONU = .IDONU

                End With
            End If

            Me.boInit = True
        End If

        Return boInit

    End Function

    ''' <summary>
    ''' A fresh GUID is always returned. The row is saved only when both IDONU and IDCER are set and
    ''' the UN record is found; otherwise nothing is written and the GUID matches no saved row.
    ''' </summary>
    Public Function CreaScheda() As Guid
        Dim gGUID As Guid = Guid.NewGuid
        Dim dtNow As Date = Now
        With CurrentDoc
            ' Not and And are evaluated without short-circuit here, so both null checks always
            ' run. Both must be false to proceed.
            If Not .IsIDONUNull And Not .IsIDCERNull Then
                ''Ricerca
                Dim gGUIDAzienda As Guid = My.Settings.AziendaCorrenteGUID
                '''Imposto la gGUID Ricerca
                If gGUIDRicerca = Guid.Empty Then gGUIDRicerca = Me.CreaRicerca(CurrentCla.RowState = DataRowState.Detached)
                ''Info base
                Dim sCI As String = BaseApp.GetString("Rif.") & " "
                ' When no search GUID is cached yet, a detached CurrentCla means a new search row
                ' gets its own GUID and reference. An attached row from Init keeps its identity.
                Dim rowONU As adrfuDataSet.ONURow
                Using ta As New QueriesTableAdapter
                    Dim iTot As Integer = ta.getTOTdocSchedaCER
                    iTot += 1
                    ' The reference is the localized "Rif." plus the current count plus one. For
                    ' example, a count of 41 gives "Rif. 42".
                    sCI &= iTot
                End Using
                With CurrentDoc
                    .GUID = gGUID

                    ' With no current company GUID, both company fields are set to null. Otherwise
                    ' the company is linked and Trasportatore starts as an empty string.
                    If gGUIDAzienda = Guid.Empty Then
                        .SetGUIDP_AziendaNull()
                        .SetTrasportatoreNull()
                    Else
                        .GUIDP_Azienda = gGUIDAzienda
                        .Trasportatore = String.Empty
                    End If
                    .CI = sCI
                    .Locale = BaseApp.Localisation.ToUpperInvariant
                    ' New documents are marked with this fixed state string, and dtDoc and
                    ' dtCreazione share one timestamp.
                    .Stato = "CE$"
                    .dtDoc = dtNow
                    .dtCreazione = dtNow
                    .SetColoreNull()
                    .SetOdoreNull()
                    .SetNomeTecnicoNull()
                    .SetModTrasportoNull()
                    .SetUltInformazioniNull()
                    .GUIDRicerca = gGUIDRicerca
                    ' Uses the joined secondary codes. An empty result is stored as null rather
                    ' than as an empty string.
                    Dim sCPsec As String = Me.CPSec
                    If Not String.IsNullOrEmpty(sCPsec) Then
                        .CaraPericoloSec = sCPsec
                    Else
                        .SetCaraPericoloSecNull()
                    End If
                End With

                '''Dati complementari ONU
                Using ta As New ONUTableAdapter
                    ' Loads only the matching UN row into dsADR.ONU so that FindByID below can
                    ' read its label and classification columns.
                    ta.FillByID(dsADR.ONU, .IDONU)
                End Using
                rowONU = dsADR.ONU.FindByID(.IDONU)
                If Not rowONU Is Nothing Then
                    With rowONU
                        If Not .IsEtichetta1Null Then CurrentDoc.Etichetta1 = .Etichetta1 Else CurrentDoc.SetEtichetta1Null()
                        If Not .IsEtichetta2Null Then CurrentDoc.Etichetta2 = .Etichetta2 Else CurrentDoc.SetEtichetta2Null()
                        If Not .IsEtichetta3Null Then CurrentDoc.Etichetta3 = .Etichetta3 Else CurrentDoc.SetEtichetta3Null()
                        If Not .IsEtichetta4Null Then CurrentDoc.Etichetta4 = .Etichetta4 Else CurrentDoc.SetEtichetta4Null()

                        ' Values from the UN table overwrite the codes copied earlier from grdONU,
                        ' and nulls there clear them.
                        If Not .IsCodiceClassificazioneNull Then CurrentDoc.CodiceClassificazione = .CodiceClassificazione Else CurrentDoc.SetCodiceClassificazioneNull()
                        If Not .IsCodiceRestrizioneGalleriaNull Then CurrentDoc.CodiceRestrizioneGalleria = .CodiceRestrizioneGalleria Else CurrentDoc.SetCodiceRestrizioneGalleriaNull()
                        If Not .IsDisposizioniSpecialiNull Then
                            CurrentDoc.DisposizioniSpeciali = .DisposizioniSpeciali
                            ' InStr returns a 1-based position, so any value containing "580"
                            ' anywhere sets Etichetta4 to "MC", but only when the UN row has no
                            ' fourth label.
                            If InStr(.DisposizioniSpeciali, "580") > 0 AndAlso .IsEtichetta4Null Then CurrentDoc.Etichetta4 = "MC"
                        Else
                            CurrentDoc.SetDisposizioniSpecialiNull()
                        End If

                        '''A vuoto
                        CurrentDoc.SetNaturaPericoloNull()
                        CurrentDoc.SetProtIndividualeNull()
                        CurrentDoc.SetMisureGeneraleNull()
                        CurrentDoc.SetMisureSupplementariNull()
                        CurrentDoc.SetIncendioNull()
                        CurrentDoc.SetPrimoSoccorsoNull()
                        CurrentDoc.SetInfoComplementariNull()

                    End With
                    ' RowState here is CurrentDoc's, because the inner With has ended. The row is
                    ' added to the table only while detached, so the Update call inserts it on the
                    ' first save.
                    If .RowState = DataRowState.Detached Then dsADR.docScheda.AdddocSchedaRow(CurrentDoc)
                    Using ta As New docSchedaTableAdapter
                        ta.Update(CurrentDoc)
                    End Using
                End If

            End If
        End With
        Return gGUID
    End Function

    Public Function CreaRicerca() As Guid
        Return CreaRicerca(True)
    End Function
    ''' <summary>
    ''' boNuova True gives the row a new GUID, reference, state "CLA" and date. False keeps its
    ''' identity and only refreshes the company and detail fields.
    ''' </summary>
    Public Function CreaRicerca(ByVal boNuova As Boolean) As Guid
        Dim dtNow As Date = Now
        Dim rowCLAEsiste As adrfuDataSet.docRicercaRow = CurrentCla
        ' CurrentCla always returns a row, so the real condition is that both IDONU and IDCER are
        ' set. Otherwise nothing is saved and the cached GUID is returned, which is Guid.Empty if
        ' nothing was saved before.
        If Not rowCLAEsiste Is Nothing AndAlso Not CurrentDoc.IsIDONUNull And Not CurrentDoc.IsIDCERNull Then
            Dim gGUIDAzienda As Guid = My.Settings.AziendaCorrenteGUID
            ''DOC 
            Dim sCI As String = BaseApp.GetString("Ricerca") & " "
            Using ta As New QueriesTableAdapter
                Dim iTot As Integer = ta.getTOTdocRicerca
                iTot += 1
                ' Same numbering as CreaScheda, using the count of search rows and the localized
                ' "Ricerca". For example, a count of 9 gives "Ricerca 10".
                sCI &= iTot
            End Using

            Dim rowDOC As adrfuDataSet.docSchedaRow = Me.CurrentDoc
            With rowCLAEsiste
                If gGUIDAzienda = Guid.Empty Then .SetGUIDP_AziendaNull() Else .GUIDP_Azienda = gGUIDAzienda
                ''' Se Si crea Nuova
                If boNuova Then
                    .GUID = Guid.NewGuid
                    .CI = sCI
                    .Stato = "CLA"
                    .dtDoc = dtNow
                End If
                ''Dettagli
                If Not rowDOC.IsIDCERNull Then .IDCER = rowDOC.IDCER Else .SetIDCERNull()
                ' Copied without a null check because the condition above already requires IDONU.
                .IDONU = rowDOC.IDONU
                If Not rowDOC.IsStatoFisicoNull Then .StatoFisico = rowDOC.StatoFisico Else .SetStatoFisicoNull()
                If Not rowDOC.IsCaraPericoloNull Then .CaraPericolo = rowDOC.CaraPericolo Else .SetCaraPericoloNull()
                Dim sCPsec As String = Me.CPSec
                If Not String.IsNullOrEmpty(sCPsec) Then .CaraPericoloSec = sCPsec Else .SetCaraPericoloSecNull()
                '' Save 
                If .RowState = DataRowState.Detached Then dsADR.docRicerca.AdddocRicercaRow(CurrentCla)

                Using ta As New docRicercaTableAdapter
                    ta.Update(rowCLAEsiste)
                    ' The cached GUID is updated only after a save, so later CreaScheda calls link
                    ' to this search.
                    gGUIDRicerca = .GUID
                End Using


            End With

        End If
        Return gGUIDRicerca
    End Function

    ''Init
    Public Sub New()
        ''Init
        MyBase.New()
        InitializeComponent()
        ' The font fix-up is skipped in the designer and applied to the child controls at run
        ' time.
        If Not BaseApp.DesignMode Then BaseApp.FixDefaultFont(Me.Controls)

    End Sub


End Class
End Namespace
