' A user control that walks the user through classifying a waste, one step at a time: pick a CER
' code from a tree, then a physical state, then a primary hazard characteristic (with optional
' secondary ones), then a class/UN pair, then one UN row. Each selection handler writes its choice
' into the docScheda row behind CurrentDoc and calls Passo with the next step. Passo raises
' eAggiornaRiepilogo, refills the controls for that step and empties every control after it, so
' going back to an earlier step discards the later choices. Init must run once before the user
' interacts, because it loads dsADR.CER and builds the tree that the later steps read. CreaScheda
' then saves the document row, first calling CreaRicerca to save a docRicerca row when no search
' GUID is held yet.
Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.Framework.UI.Narbware.ImagelistFixed
Imports Jallavik.ADR.Datasets
Imports Jallavik.ADR.Datasets.adrfuDataSet

Namespace UI
Public Class ucClassBase
    ' ________________________________________________________________________
    ' EVENTI
    ' ________________________________________________________________________
    Public Event eAggiornaRiepilogo(ByVal byPasso As enPassoTipo)
    ''' <summary>
    ''' Raised when either link label (labAva or labAvaHP) is clicked; the control does nothing else
    ''' with this request itself.
    ''' </summary>
    Public Event eRequestAva()

    ' ________________________________________________________________________
    ' DICHIARAZIONI DI VARIABILI LOCALI
    ' ________________________________________________________________________
    Private gGUIDRicerca As Guid = Guid.Empty

    ''' <summary>
    ''' Uppercased first letter of the chosen physical state. "S", "L" and "F" decide which CER
    ''' columns steps 3 and 4 read; with any other letter, step 3 offers no characteristic.
    ''' </summary>
    Private sStatoLettera As String = String.Empty       'Lo salvo - mi server per l'impostazione dei passi.
    ''' <summary>
    ''' Result of the last ONU adapter query; step 5 stores its rows in the grdONU row tags.
    ''' </summary>
    Private tableMioONU As ONUDataTable
    ''' <summary>
    ''' UN row chosen in grdONU. Every step resets it to Nothing, and CreaScheda and CreaRicerca
    ''' write nothing while it is Nothing.
    ''' </summary>
    Private rowCurrentONU As ONURow
    ''' <summary>
    ''' Set only by tvRifiuti_AfterSelect from dsADR.CER; step 1 does not clear it.
    ''' </summary>
    Private rowCurrentCER As CERRow

    ''' <summary>
    ''' Both rows are created lazily by CurrentCla and CurrentDoc and stay detached until
    ''' CreaRicerca or CreaScheda adds them to their table.
    ''' </summary>
    Private rowCurrentCla As docRicercaRow = Nothing
    Private rowCurrentDoc As docSchedaRow = Nothing
    ''' <summary>
    ''' Codes of the checked secondary characteristics, kept without duplicates and in the order
    ''' they were checked.
    ''' </summary>
    Private lisCPSec As New List(Of String)
    ''' <summary>
    ''' Cached "&amp;"-joined form of lisCPSec. It is emptied whenever the list changes so that
    ''' CPSec rebuilds it.
    ''' </summary>
    Private stmpCPSec As String = String.Empty

    ''' <summary>
    ''' Makes Init run its body only once.
    ''' </summary>
    Private boInit As Boolean = False

    ' ________________________________________________________________________
    ' PROPRIETÀ RAPIDE
    ' ________________________________________________________________________
#Region "Proprietà Rapide"
    ''' <summary>
    ''' Creates a detached row with NewdocRicercaRow on first access and returns that same row
    ''' afterwards, so repeated CreaRicerca calls reuse it.
    ''' </summary>
    Public ReadOnly Property CurrentCla() As adrfuDataSet.docRicercaRow
        Get
            If rowCurrentCla Is Nothing Then
                rowCurrentCla = dsADR.docRicerca.NewdocRicercaRow()
            End If
            Return rowCurrentCla
        End Get
    End Property
    ''' <summary>
    ''' Same lazy pattern as CurrentCla. The read-only properties below use rowCurrentDoc directly,
    ''' so reading them never creates a row.
    ''' </summary>
    Public ReadOnly Property CurrentDoc() As adrfuDataSet.docSchedaRow
        Get
            If rowCurrentDoc Is Nothing Then
                rowCurrentDoc = dsADR.docScheda.NewdocSchedaRow()
            End If
            Return rowCurrentDoc
        End Get
    End Property

    ''' <summary>
    ''' This and the following getters return String.Empty when there is no document row or the
    ''' field is DBNull, so callers never receive Nothing.
    ''' </summary>
    Public ReadOnly Property CER() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsCERNull Then
                Return rowCurrentDoc.CER
            Else
                Return String.Empty
            End If
        End Get
    End Property
    Public ReadOnly Property CERDS() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsCERDSNull Then
                Return rowCurrentDoc.CERDS
            Else
                Return String.Empty
            End If
        End Get
    End Property
    Public ReadOnly Property StatoFisico() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsStatoFisicoNull Then
                Return rowCurrentDoc.StatoFisico
            Else
                Return String.Empty
            End If
        End Get
    End Property
    Public ReadOnly Property CP() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsCaraPericoloNull Then
                Return rowCurrentDoc.CaraPericolo
            Else
                Return String.Empty
            End If
        End Get
    End Property
    ''' <summary>
    ''' Joins the codes with a trailing "&amp;" after each one; for example, the list {"A","B"}
    ''' gives "A&amp;B&amp;". An empty list gives an empty string, and because of that the loop
    ''' simply runs again on the next read.
    ''' </summary>
    Public ReadOnly Property CPSec() As String
        Get
            If stmpCPSec = String.Empty Then
                For Each itm As String In lisCPSec
                    If Not String.IsNullOrEmpty(itm) Then
                        stmpCPSec &= itm & "&"
                    End If
                Next
            End If
            Return stmpCPSec
        End Get
    End Property
    Public ReadOnly Property ONU() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsONUNull Then
                Return rowCurrentDoc.ONU
            Else
                Return String.Empty
            End If
        End Get
    End Property
    Public ReadOnly Property Classe() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsClasseNull Then
                Return rowCurrentDoc.Classe
            Else
                Return String.Empty
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returned uppercased, the same way step 5 and grdONU_SelectionChanged store and show it.
    ''' </summary>
    Public ReadOnly Property ONUDS() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsONUDSNull Then
                Return rowCurrentDoc.ONUDS.ToUpperInvariant()
            Else
                Return String.Empty
            End If
        End Get
    End Property
    Public ReadOnly Property CodiceClassificazione() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsCodiceClassificazioneNull Then
                Return rowCurrentDoc.CodiceClassificazione
            Else
                Return String.Empty
            End If
        End Get
    End Property
    Public ReadOnly Property GI() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsGINull Then
                Return rowCurrentDoc.GI
            Else
                Return String.Empty
            End If
        End Get
    End Property
    Public ReadOnly Property DisposizioniSpeciali() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsDisposizioniSpecialiNull Then
                Return rowCurrentDoc.DisposizioniSpeciali
            Else
                Return String.Empty
            End If
        End Get
    End Property
    ''' <summary>
    ''' The private setter writes rowCurrentDoc directly rather than through CurrentDoc, so it
    ''' relies on the earlier steps having already created the document row. Step 5 and
    ''' grdONU_SelectionChanged are its only callers.
    ''' </summary>
    Public Property QtaLimitate() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsQTALimitateNull Then
                Return rowCurrentDoc.QTALimitate
            Else
                Return String.Empty
            End If
        End Get
        Private Set(ByVal value As String)
            rowCurrentDoc.QTALimitate = value
        End Set
    End Property
    ''' <summary>
    ''' Same precondition as QtaLimitate: rowCurrentDoc must already exist when the setter runs.
    ''' </summary>
    Public Property QtaEsenti() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsQTAEsentiNull Then
                Return rowCurrentDoc.QTAEsenti
            Else
                Return String.Empty
            End If
        End Get
        Private Set(ByVal value As String)
            rowCurrentDoc.QTAEsenti = value
        End Set
    End Property
    Public ReadOnly Property CodiceRestrizioneGalleria() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsCodiceRestrizioneGalleriaNull Then
                Return rowCurrentDoc.CodiceRestrizioneGalleria
            Else
                Return String.Empty
            End If
        End Get
    End Property
    Public ReadOnly Property Kemler() As String
        Get
            If rowCurrentDoc IsNot Nothing AndAlso Not rowCurrentDoc.IsKemlerNull Then
                Return rowCurrentDoc.Kemler
            Else
                Return String.Empty
            End If
        End Get
    End Property
#End Region

    ' ________________________________________________________________________
    ' INIZIALIZZAZIONE
    ' ________________________________________________________________________
#Region "Inizializzazione"
    ''' <summary>
    ''' Builds the CER tree, fills the secondary-characteristic list and shows step 1. It does this
    ''' only on the first call and returns True from then on.
    ''' </summary>
    Public Function Init() As Boolean
        If Not boInit Then
            ' Locale table of hazard characteristics. Its CI, DS and Mask columns are used here
            ' and in steps 3 and 4.
            Dim tablePeri As DataTable = BaseApp.Current.LocaleDataSet.Tables("adrPericolo")
            'tvRifiuti
            AddFromImage(My.Resources.Resources.rootCERs16, il16)
            AddFromImage(My.Resources.Resources.FOs16, il16)
            AddFromImage(My.Resources.Resources.FCs16, il16)
            AddFromImage(My.Resources.Resources.Rifiuto16, il16)
            'Lista tvRifiuti
            Dim NodeRoot As New TreeNode(BaseApp.GetString("Codici CER"), 0, 0)
            NodeRoot.Name = "nRoot"
            NodeRoot.ToolTipText = BaseApp.GetString("Elenco dei codici CER")
            tvRifiuti.Nodes.Add(NodeRoot)
            ' The tree Tags and tvRifiuti_AfterSelect look rows up in dsADR.CER by ID, so the
            ' table must be filled before any node can be selected.
            Using tab1 As New adrfuDataSetTableAdapters.CERTableAdapter
                tab1.Fill(dsADR.CER)
            End Using
            Dim sLastCod1 As String = String.Empty
            Dim sLastCod2 As String = String.Empty
            Dim NodoEuLvl1 As TreeNode = Nothing
            Dim NodoEuLvl2 As TreeNode = Nothing
            ' Sorted by code, the loop builds three levels keyed "K" plus the first 2 characters,
            ' the first 4, and the full code. For a code "010101" the keys are "K01", "K0101" and
            ' "K010101".
            For Each rowCer As adrfuDataSet.CERRow In CType(dsADR.CER.Select(String.Empty, " CER ASC "), adrfuDataSet.CERRow())
                Dim scer As String = rowCer.CER
                Dim scod As String = String.Empty
                ' An empty localisation or "it" selects the Italian columns; any other value
                ' selects the English ones. The same test recurs in AfterSelect and in step 5.
                Dim sd1 As String = If(String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it", rowCer.Classe.Trim, rowCer.ClassEN.Trim)
                Dim sd2 As String = If(String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it", rowCer.SottoClasse.Trim, rowCer.SubClass.Trim)
                Dim sd3 As String = If(String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it", rowCer.Rifiuto.Trim, rowCer.Waste.Trim)
                ' A new group starts when the description changes from the previous row, not when
                ' the code prefix changes. On the first row the last values are empty, so the
                ' first groups are always created when their descriptions are non-empty.
                If sLastCod1 <> sd1 Then
                    scod = scer.Substring(0, 2)
                    NodoEuLvl1 = NodeRoot.Nodes.Add("K" & scod, scod & " - " & sd1, 1, 1)
                End If
                If sLastCod2 <> sd2 Then
                    scod = scer.Substring(0, 4)
                    NodoEuLvl2 = NodoEuLvl1.Nodes.Add("K" & scod, scod & " - " & sd2, 1, 1)
                End If
                ' The leaf Tag holds the CER ID that tvRifiuti_AfterSelect passes to FindByID.
                NodoEuLvl2.Nodes.Add("K" & scer, scer & " - " & sd3, 3, 3).Tag = rowCer.ID

                sLastCod1 = sd1
                sLastCod2 = sd2
            Next
            NodeRoot.Expand()
            'Lista lisCara
            For Each rpe As DataRow In tablePeri.Rows
                ' Every characteristic is listed here, whatever CER is chosen. Each item has the
                ' form "CI - DS", which lisCara_ItemCheck splits at the first space.
                lisCara.Items.Add(rpe("CI").ToString & " - " & rpe("DS").ToString)
            Next

            Passo(enPassoTipo.P1BisognaScegliereCER)

            boInit = True
        End If
        Return boInit
    End Function
    ''' <summary>
    ''' Raises the summary event, then prepares the controls for the given step. Returns True only
    ''' for the five handled steps; other values (for example P6ClassificazioneFinita) only raise
    ''' the event and return False. Exceptions are logged and also give False.
    ''' </summary>
    Public Function Passo(ByVal byPasso As enPassoTipo) As Boolean
        Dim Rit As Boolean = False
        Try
            ' *******************************************************************************
            ' AGGIORNAMENTO RIEPILOGO
            ' *******************************************************************************
            RaiseEvent eAggiornaRiepilogo(byPasso)

            Select Case byPasso
                ' PASSI
                Case enPassoTipo.P1BisognaScegliereCER
                    BaseApp.Current.Indicate("RTF_ucClassBase_Passo010")
                    comStatoFisicoCER.Enabled = False
                    comCara.Enabled = False
                    lisCara.Enabled = False

                    lisCPSec.Clear()
                    stmpCPSec = String.Empty

                    grdClasse.Enabled = False
                    ' While Tag is "!", the SelectionChanged handlers ignore events, so clearing
                    ' rows cannot trigger a later step or overwrite document fields.
                    grdClasse.Tag = "!"
                    grdClasse.Rows.Clear()
                    grdClasse.Tag = String.Empty

                    grdONU.Enabled = False
                    grdONU.Tag = "!"
                    grdONU.Rows.Clear()
                    grdONU.Tag = String.Empty
                    ' With no UN row selected, CreaScheda writes nothing until the user picks a
                    ' row in step 5 again.
                    rowCurrentONU = Nothing
                    Rit = True
                Case enPassoTipo.P2BisognaScegliereStatoFisico
                    BaseApp.Current.Indicate("RTF_ucClassBase_Passo020")
                    comStatoFisicoCER.Items.Clear()
                    If rowCurrentCER IsNot Nothing AndAlso Not rowCurrentCER.IsStatoFisicoNull Then
                        ' The CER StatoFisico field holds state letters. Each locale state is
                        ' offered when its uppercased first letter occurs in that field; for
                        ' example, with the field "SL", a state whose DS starts with "s"
                        ' qualifies.
                        Dim sStatiFisiciCER As String = rowCurrentCER.StatoFisico
                        For Each tab1 As DataRow In BaseApp.Current.LocaleDataSet.Tables("adrStatoFisicoCER").Rows
                            Dim sDS As String = tab1("DS").ToString
                            ' Only the states whose letter appears in the CER row are offered.
                            If sDS.Length > 0 AndAlso sStatiFisiciCER.Contains(sDS.Substring(0, 1).ToUpper) Then
                                comStatoFisicoCER.Items.Add(sDS)
                            End If
                        Next
                    End If
                    ' When no state matches, the combo stays disabled, and step 3 cannot be
                    ' reached through it.
                    comStatoFisicoCER.Enabled = comStatoFisicoCER.Items.Count > 0
                    grdClasse.Tag = "!"
                    grdClasse.Rows.Clear()
                    grdClasse.Tag = String.Empty

                    grdONU.Enabled = False
                    grdONU.Tag = "!"
                    grdONU.Rows.Clear()
                    grdONU.Tag = String.Empty
                    rowCurrentONU = Nothing
                    Rit = True
                Case enPassoTipo.P3BisognaScegliereCP
                    BaseApp.Current.Indicate("RTF_ucClassBase_Passo030")
                    labAvaHP.Visible = True
                    comCara.Items.Clear()
                    If rowCurrentCER IsNot Nothing Then
                        Dim TablePeri As DataTable = BaseApp.Current.LocaleDataSet.Tables("adrPericolo")
                        For Each rpe As DataRow In TablePeri.Rows
                            ' Mask is a format string whose {0} is replaced by a state letter to
                            ' give a CER column name; for example, "X{0}" becomes "XS" or "XL". A
                            ' non-empty value in that column means the characteristic applies to
                            ' this CER.
                            Dim sMask As String = rpe("Mask").ToString
                            Dim sEsito As String = String.Empty
                            Dim sStato As String = String.Empty
                            ' "S" and "F" check the S column first. "L" and "F" check the L column
                            ' only if the S column gave nothing, so "F" accepts a characteristic
                            ' found in either column.
                            If sStatoLettera = "S" Or sStatoLettera = "F" Then
                                sStato = String.Format(sMask, "S")
                                If rowCurrentCER.Table.Columns.Contains(sStato) AndAlso Not rowCurrentCER.IsNull(sStato) Then
                                    sEsito = rowCurrentCER.Item(sStato).ToString
                                End If
                            End If
                            If String.IsNullOrEmpty(sEsito) AndAlso (sStatoLettera = "L" Or sStatoLettera = "F") Then
                                sStato = String.Format(sMask, "L")
                                If rowCurrentCER.Table.Columns.Contains(sStato) AndAlso Not rowCurrentCER.IsNull(sStato) Then
                                    sEsito = rowCurrentCER.Item(sStato).ToString
                                End If
                            End If
                            If Not String.IsNullOrEmpty(sEsito) Then
                                'Lo metto in lista
                                comCara.Items.Add(rpe("CI").ToString & " - " & rpe("DS").ToString)
                            End If
                        Next
                    End If
                    ' The secondary list becomes usable together with the primary combo.
                    comCara.Enabled = comCara.Items.Count > 0
                    lisCara.Enabled = comCara.Enabled

                    grdClasse.Tag = "!"
                    grdClasse.Rows.Clear()
                    grdClasse.Tag = String.Empty

                    grdONU.Enabled = False
                    grdONU.Tag = "!"
                    grdONU.Rows.Clear()
                    grdONU.Tag = String.Empty
                    rowCurrentONU = Nothing
                    Rit = True
                Case enPassoTipo.P4BisognaScegliereClasse
                    BaseApp.Current.Indicate("RTF_ucClassBase_Passo040")
                    labAva.Visible = True

                    grdClasse.Tag = "!"
                    grdClasse.Rows.Clear()
                    ' Finds the characteristic row for the chosen primary code and uses the first
                    ' match; with no match, the class grid stays empty.
                    Dim sON() As DataRow = BaseApp.Current.LocaleDataSet.Tables("adrPericolo").Select(" CI = '" & CP & "' ")
                    Dim dr As DataRow = If(sON IsNot Nothing AndAlso sON.Length > 0, sON(0), Nothing)
                    If rowCurrentCER IsNot Nothing AndAlso dr IsNot Nothing Then
                        Dim sMask As String = dr("Mask").ToString()
                        Dim sEsito As String = String.Empty
                        Dim sStato As String = String.Empty
                        ' For "F", the S and L values are joined with "&" when both exist, so the
                        ' query covers both states. Other letters read a single column.
                        If sStatoLettera = "F" Then
                            sStato = String.Format(sMask, "S")
                            If rowCurrentCER.Table.Columns.Contains(sStato) AndAlso Not rowCurrentCER.IsNull(sStato) Then
                                sEsito = rowCurrentCER.Item(sStato).ToString
                            End If
                            sStato = String.Format(sMask, "L")
                            If rowCurrentCER.Table.Columns.Contains(sStato) AndAlso Not rowCurrentCER.IsNull(sStato) Then
                                If String.IsNullOrEmpty(sEsito) Then
                                    sEsito = rowCurrentCER.Item(sStato).ToString
                                Else
                                    sEsito &= "&" & rowCurrentCER.Item(sStato).ToString
                                End If
                            End If
                        Else
                            sStato = String.Format(sMask, sStatoLettera.ToUpperInvariant())
                            If rowCurrentCER.Table.Columns.Contains(sStato) AndAlso Not rowCurrentCER.IsNull(sStato) Then
                                sEsito = rowCurrentCER.Item(sStato).ToString
                            End If
                        End If
                        If Not String.IsNullOrEmpty(sEsito) Then
                            ' così viene fuori una stringa Valori separati da &
                            ' Esempio:
                            ' 1770, 2760 R V12 III, 1770, 2760 R V12 III
                            Using td As New adrfuDataSetTableAdapters.ONUTableAdapter
                                ' Each returned class/UN pair becomes a grid row with Classe in
                                ' cell 0 and ONU in cell 1, the indexes grdClasse_SelectionChanged
                                ' reads back.
                                tableMioONU = td.GetDataByListaONU(sEsito)
                            End Using
                            For Each rong As ONURow In tableMioONU
                                grdClasse.Rows.Add(New Object() {rong.Classe, rong.ONU})
                            Next
                        End If
                    End If
                    grdClasse.Enabled = grdClasse.Rows.Count > 0
                    ' The Tag is still "!" here, so clearing the selection does not fire step 5.
                    grdClasse.ClearSelection()
                    grdClasse.Tag = String.Empty

                    grdONU.Tag = "!"
                    grdONU.Rows.Clear()
                    grdONU.Tag = String.Empty
                    rowCurrentONU = Nothing
                    Rit = True
                Case enPassoTipo.P5BisognaScegliereONU
                    BaseApp.Current.Indicate("RTF_ucClassBase_Passo041")
                    grdONU.Tag = "!"
                    grdONU.Rows.Clear()
                    Using td As New adrfuDataSetTableAdapters.ONUTableAdapter
                        ' Classe and ONU read the document fields that grdClasse_SelectionChanged
                        ' has just set.
                        tableMioONU = td.GetDataByONUClasse(Classe, ONU)
                    End Using
                    For Each ron As ONURow In tableMioONU
                        With ron
                            Dim sGI As String = String.Empty
                            Dim sSup As String = String.Empty, sETICHE As String = String.Empty
                            ' Tunnel code, classification code and special provisions default to
                            ' the localised "non applicabile"; GI and Kemler default to empty.
                            Dim sGalleria As String = BaseApp.GetString("non applicabile")
                            Dim sClassifica As String = BaseApp.GetString("non applicabile")
                            Dim sDisposi As String = BaseApp.GetString("non applicabile")
                            ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                            If Not .IsGINull Then sGI = .GI
                            ' Labels are joined with ", ". If Etichetta1 is null but a later label
                            ' is set, the text starts with ", ".
                            If Not .IsEtichetta1Null Then sETICHE = .Etichetta1
                            If Not .IsEtichetta2Null Then sETICHE &= ", " & .Etichetta2
                            If Not .IsEtichetta3Null Then sETICHE &= ", " & .Etichetta3
                            If Not .IsEtichetta4Null Then sETICHE &= ", " & .Etichetta4

                            If Not .IsKemlerNull Then sSup = .Kemler
                            If Not .IsCodiceRestrizioneGalleriaNull Then sGalleria = .CodiceRestrizioneGalleria
                            If Not .IsCodiceClassificazioneNull Then sClassifica = .CodiceClassificazione
                            If Not .IsDisposizioniSpecialiNull Then sDisposi = .DisposizioniSpeciali
                            If Not .IsQTAEsentiNull Then Me.QtaEsenti = .QTAEsenti
                            If Not .IsQTALimitateNull Then Me.QtaLimitate = .QTALimitate
                            ' The value order must match the grdONU columns. Column 1 gets the
                            ' Italian or English description, and the row Tag holds the ONURow
                            ' that grdONU_SelectionChanged reads back.
                            Dim i As Integer = grdONU.Rows.Add({.ONU, If(String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it", .ONUDS.ToUpperInvariant(), .Description.ToUpperInvariant()), _
                                                          .Classe, sClassifica, sGI, sETICHE, sDisposi, Me.QtaLimitate, Me.QtaEsenti, sGalleria, sSup})
                            grdONU.Rows(i).Tag = ron
                        End With
                    Next
                    grdONU.Enabled = grdONU.Rows.Count > 0
                    grdONU.ClearSelection()
                    grdONU.Tag = String.Empty
                    ' No UN row counts as chosen until the user selects one in the grid.
                    rowCurrentONU = Nothing
                    Rit = True
            End Select
            ' *******************************************************************************
        Catch ex As Exception
            Rit = False
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        Return Rit
    End Function
#End Region

    ' ________________________________________________________________________
    ' SINGOLO ONU
    ' ________________________________________________________________________
#Region "Singolo ONU - Prima Scheda"
    ''' <summary>
    ''' Generates a new GUID on every call and returns it whether or not a row was written. Nothing
    ''' is saved when no UN row is selected.
    ''' </summary>
    Public Function CreaScheda() As Guid
        Dim GUIDScheda As Guid = Guid.NewGuid
        Dim dtCurr As Date = Now
        If rowCurrentONU IsNot Nothing Then
            ' The current company GUID comes from settings. Empty means no company, so both the
            ' company link and the carrier are set null.
            Dim GuidRip As Guid = My.Settings.AziendaCorrenteGUID
            If gGUIDRicerca = Guid.Empty Then
                gGUIDRicerca = CreaRicerca()
            End If
            ' The reference label is the localised "Rif." plus the database count plus 1; for
            ' example, a count of 41 gives "Rif. 42".
            Dim CI As String = BaseApp.GetString("Rif.") & " "
            Using tq As New adrfuDataSetTableAdapters.QueriesTableAdapter
                Dim nTot As Integer = CType(tq.getTOTdocSchedaCER(), Integer)
                nTot += 1
                CI &= CStr(nTot)
            End Using
            With CurrentDoc
                .GUID = GUIDScheda
                If GuidRip = Guid.Empty Then
                    .SetGUIDP_AziendaNull()
                    .SetTrasportatoreNull()
                Else
                    .GUIDP_Azienda = GuidRip
                    .Trasportatore = String.Empty
                End If
                .CI = CI
                .Locale = BaseApp.Localisation.ToUpperInvariant
                ' Schede are saved with status "CE$"; CreaRicerca uses "CLA" for searches.
                .Stato = "CE$"
                .dtDoc = dtCurr
                .dtCreazione = dtCurr
                .SetColoreNull()
                .SetOdoreNull()
                .SetNomeTecnicoNull()
                .SetModTrasportoNull()
                .SetUltInformazioniNull()
                .GUIDRicerca = gGUIDRicerca
                ' Stored with its trailing "&"; an empty list stores null.
                Dim stmp As String = CPSec()
                If Not String.IsNullOrEmpty(stmp) Then .CaraPericoloSec = stmp Else .SetCaraPericoloSecNull()
            End With
            ' Copies the UN row's ID, labels, codes and provisions into the document, replacing
            ' any value with null where the UN row has none.
            With rowCurrentONU
                CurrentDoc.IDONU = .ID
                If Not .IsEtichetta1Null Then CurrentDoc.Etichetta1 = .Etichetta1 Else CurrentDoc.SetEtichetta1Null()
                If Not .IsEtichetta2Null Then CurrentDoc.Etichetta2 = .Etichetta2 Else CurrentDoc.SetEtichetta2Null()
                If Not .IsEtichetta3Null Then CurrentDoc.Etichetta3 = .Etichetta3 Else CurrentDoc.SetEtichetta3Null()
                If Not .IsEtichetta4Null Then CurrentDoc.Etichetta4 = .Etichetta4 Else CurrentDoc.SetEtichetta4Null()
                If Not .IsCodiceClassificazioneNull Then CurrentDoc.CodiceClassificazione = .CodiceClassificazione Else CurrentDoc.SetCodiceClassificazioneNull()
                If Not .IsCodiceRestrizioneGalleriaNull Then CurrentDoc.CodiceRestrizioneGalleria = .CodiceRestrizioneGalleria Else CurrentDoc.SetCodiceRestrizioneGalleriaNull()

                If Not .IsDisposizioniSpecialiNull Then
                    CurrentDoc.DisposizioniSpeciali = .DisposizioniSpeciali
                    ' InStr matches "580" anywhere in the provisions text. A fourth label of "MC"
                    ' is added only when the UN row has no Etichetta4.
                    If InStr(.DisposizioniSpeciali, "580") > 0 AndAlso .IsEtichetta4Null Then CurrentDoc.Etichetta4 = "MC"
                Else : CurrentDoc.SetDisposizioniSpecialiNull()
                End If

                CurrentDoc.SetNaturaPericoloNull()
                CurrentDoc.SetProtIndividualeNull()
            End With
            ' /////////////////////////////////////////////////////////////////////////////////////////////////////////////
            If CurrentDoc.RowState = DataRowState.Detached Then dsADR.docScheda.AdddocSchedaRow(CurrentDoc)
            Using ta As New adrfuDataSetTableAdapters.docSchedaTableAdapter
                ta.Update(CurrentDoc)
            End Using
        End If
        ' /////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Return GUIDScheda
    End Function
    ''' <summary>
    ''' Saves a docRicerca row built from the current document and UN row, and remembers its GUID.
    ''' Returns gGUIDRicerca, which stays Empty when no UN row is selected and no search was saved
    ''' before.
    ''' </summary>
    Public Function CreaRicerca() As Guid
        Dim dtCurr As Date = Now
        If rowCurrentONU IsNot Nothing Then
            Dim GuidRip As Guid = My.Settings.AziendaCorrenteGUID
            Dim CI As String = BaseApp.GetString("Ricerca") & " "
            Using tq As New adrfuDataSetTableAdapters.QueriesTableAdapter
                ' Same numbering scheme as CreaScheda: the localised "Ricerca" plus the count plus
                ' 1.
                Dim nTot As Integer = CType(tq.getTOTdocRicerca(), Integer)
                nTot += 1
                CI &= CStr(nTot)
            End Using
            With CurrentCla
                .GUID = Guid.NewGuid
                If GuidRip = Guid.Empty Then .SetGUIDP_AziendaNull() Else .GUIDP_Azienda = GuidRip
                .CI = CI
                .Stato = "CLA"
                .dtDoc = dtCurr
                ' CER, state and primary characteristic come from CurrentDoc, so they hold
                ' whatever the step handlers wrote before this call.
                If Not CurrentDoc.IsIDCERNull Then .IDCER = CurrentDoc.IDCER Else .SetIDCERNull()

                .IDONU = rowCurrentONU.ID
                If Not CurrentDoc.IsStatoFisicoNull Then .StatoFisico = CurrentDoc.StatoFisico Else .SetStatoFisicoNull()
                If Not CurrentDoc.IsCaraPericoloNull Then .CaraPericolo = CurrentDoc.CaraPericolo Else .SetCaraPericoloNull()
                Dim stmp As String = CPSec()
                If Not String.IsNullOrEmpty(stmp) Then .CaraPericoloSec = stmp Else .SetCaraPericoloSecNull()
            End With
            If CurrentCla.RowState = DataRowState.Detached Then dsADR.docRicerca.AdddocRicercaRow(CurrentCla)
            Using ta As New adrfuDataSetTableAdapters.docRicercaTableAdapter
                ta.Update(CurrentCla)
                ' The GUID is stored only after Update returns; if Update throws, gGUIDRicerca
                ' keeps its earlier value.
                gGUIDRicerca = CurrentCla.GUID
            End Using
        End If
        Return gGUIDRicerca
    End Function
#End Region

#Region "Passo 1 - Scegliere CER"
    ''' <summary>
    ''' Focusing the CER box returns to step 1, which clears the characteristics and both grids.
    ''' </summary>
    Private Sub txtCER_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCER.GotFocus
        priFocusGot(labP1)
        Me.Passo(enPassoTipo.P1BisognaScegliereCER)
    End Sub
    Private Sub txtCER_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCER.LostFocus
        priFocusLost(labP1)
    End Sub

    ''' <summary>
    ''' Searches only at even lengths, so "01", "0101" and "010101" match the level keys built in
    ''' Init. The tree is selected only when exactly one node matches.
    ''' </summary>
    Private Sub txtCER_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCER.TextChanged
        Dim SCer As String = txtCER.Text
        If SCer.Length Mod 2 = 0 Then
            Try
                Dim lis() As TreeNode = tvRifiuti.Nodes(0).Nodes.Find("K" & SCer, True)
                If lis.Length = 1 Then
                    lis(0).EnsureVisible()
                    tvRifiuti.SelectedNode = lis(0)
                    lis(0).Expand()
                End If
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try
        End If
    End Sub
    Private Sub tvRifiuti_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvRifiuti.GotFocus
        ' Same behaviour as focusing the text box: focusing the tree returns to step 1.
        priFocusGot(labP1)
        Me.Passo(enPassoTipo.P1BisognaScegliereCER)
    End Sub
    Private Sub tvRifiuti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvRifiuti.LostFocus
        priFocusLost(labP1)
    End Sub
    ''' <summary>
    ''' Only leaves act: "nRoot" and the level-2 keys have 5 characters and level-1 keys have 3,
    ''' while a leaf key "K" plus a 6-character code has 7.
    ''' </summary>
    Private Sub tvRifiuti_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvRifiuti.AfterSelect
        Dim nod As TreeNode = tvRifiuti.SelectedNode
        If nod.Name.ToString.Length = 7 Then
            Dim IDCer As Integer = CType(nod.Tag, Integer)
            rowCurrentCER = dsADR.CER.FindByID(IDCer)
            With CurrentDoc
                .IDCER = IDCer
                .CER = rowCurrentCER.CER
                ' The description is stored in the same language that the tree shows.
                .CERDS = If(String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it", rowCurrentCER.Rifiuto, rowCurrentCER.Waste)
            End With
            Passo(enPassoTipo.P2BisognaScegliereStatoFisico)
        End If
        nod = Nothing
    End Sub
#End Region

#Region "Passo 2 - Stato fisico"
    Private Sub comStatoFisicoCER_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comStatoFisicoCER.GotFocus
        priFocusGot(labP2)
    End Sub
    Private Sub comStatoFisicoCER_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comStatoFisicoCER.LostFocus
        priFocusLost(labP2)
    End Sub
    Private Sub comStatoFisicoCER_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comStatoFisicoCER.SelectedIndexChanged
        ' The first letter, uppercased, drives the column choice in steps 3 and 4; the full text
        ' is stored in the document.
        sStatoLettera = comStatoFisicoCER.Text.Substring(0, 1).ToUpper
        CurrentDoc.StatoFisico = comStatoFisicoCER.Text

        Passo(enPassoTipo.P3BisognaScegliereCP)
    End Sub
#End Region

#Region "Passo 3 - Caratteristica di pericolo"
    Private Sub comCara_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles comCara.GotFocus
        priFocusGot(labP3)
    End Sub
    Private Sub comCara_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles comCara.LostFocus
        priFocusLost(labP3)
    End Sub
    ''' <summary>
    ''' The stored code is cleared first and set again only when the text yields a code, so step 4
    ''' runs only for a non-empty code before the first space of "CI - DS".
    ''' </summary>
    Private Sub comCara_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comCara.SelectedIndexChanged
        Dim sCI As String = comCara.Text
        CurrentDoc.SetCaraPericoloNull()
        If Not String.IsNullOrEmpty(sCI) Then
            Dim sCI2 As String = sCI.Substring(0, sCI.IndexOf(" "))
            If Not String.IsNullOrEmpty(sCI2) Then
                CurrentDoc.CaraPericolo = sCI2
                Passo(enPassoTipo.P4BisognaScegliereClasse)
            End If
        End If
    End Sub
#End Region

#Region "Passo 3b - Caratteristiche di pericolo secondarie"
    Private Sub lisCara_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles lisCara.GotFocus
        priFocusGot(labP3b)
        BaseApp.Current.Indicate("RTF_ucClassBase_Passo031")
    End Sub
    Private Sub lisCara_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles lisCara.LostFocus
        priFocusLost(labP3b)
    End Sub
    ''' <summary>
    ''' ItemCheck fires before the check state changes, so e.NewValue gives the new state. Passo is
    ''' not called, so the other steps are untouched and only the summary is refreshed.
    ''' </summary>
    Private Sub lisCara_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lisCara.ItemCheck
        Dim sCI As String = lisCara.Items(e.Index).ToString
        Dim sCI2 As String = sCI.Substring(0, sCI.IndexOf(" "))
        If e.NewValue = CheckState.Checked Then
            If Not lisCPSec.Contains(sCI2) Then
                lisCPSec.Add(sCI2)
                stmpCPSec = String.Empty
            End If
        Else
            If lisCPSec.Contains(sCI2) Then
                lisCPSec.Remove(sCI2)
                stmpCPSec = String.Empty
            End If
        End If
        RaiseEvent eAggiornaRiepilogo(enPassoTipo.P10ScelteCPSecondarie)
    End Sub
#End Region

#Region "Passo 4 - scegliere la classe"
    Private Sub grdClasse_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdClasse.GotFocus
        priFocusGot(labP4)
    End Sub
    Private Sub grdClasse_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdClasse.LostFocus
        priFocusLost(labP4)
    End Sub
    Private Sub grdClasse_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdClasse.SelectionChanged
        ' Reacts only when the grid is enabled and not being rebuilt. Cells 1 and 0 are the ONU
        ' and Classe values that step 4 added in that order.
        If grdClasse.Enabled And grdClasse.Tag <> "!" And Not grdClasse.CurrentRow Is Nothing Then
            With grdClasse.CurrentRow
                CurrentDoc.ONU = .Cells(1).Value.ToString
                CurrentDoc.Classe = .Cells(0).Value.ToString
                Passo(enPassoTipo.P5BisognaScegliereONU)
            End With
        Else
            ' With no usable row, the UN code and its description are removed from the document.
            CurrentDoc.SetONUNull()
            CurrentDoc.SetONUDSNull()
        End If
    End Sub
#End Region

#Region "Passo 5 - scegliere l'ONU"
    ''' <summary>
    ''' Shows the description column (index 1) in uppercase, whatever case the cell value has.
    ''' </summary>
    Private Sub grdONU_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdONU.CellFormatting
        If e.ColumnIndex = 1 AndAlso e.Value IsNot Nothing Then
            e.Value = e.Value.ToString.ToUpperInvariant()
            e.FormattingApplied = True
        End If
    End Sub
    Private Sub grdONU_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdONU.GotFocus
        ' The UN grid shares the step-4 label with the class grid.
        priFocusGot(labP4)
    End Sub
    Private Sub grdONU_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdONU.LostFocus
        priFocusLost(labP4)
    End Sub
    Private Sub grdONU_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdONU.CellContentClick
        BaseApp.Current.Indicate("RTF_ucClassBase_Passo050")
    End Sub
    ''' <summary>
    ''' Copies the chosen UN row's fields into the document, using null or empty strings where the
    ''' row has none. It then calls Passo with P6, which only raises the summary event.
    ''' </summary>
    Private Sub grdONU_SelectionChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles grdONU.SelectionChanged
        If grdONU.Enabled And grdONU.Tag <> "!" Then
            If grdONU.CurrentRow IsNot Nothing AndAlso grdONU.CurrentRow.Tag IsNot Nothing AndAlso TypeOf grdONU.CurrentRow.Tag Is ONURow Then
                rowCurrentONU = CType(grdONU.CurrentRow.Tag, ONURow)
            Else
                rowCurrentONU = Nothing
            End If
            If rowCurrentONU IsNot Nothing Then
                With rowCurrentONU
                    If Not .IsClasseNull Then CurrentDoc.Classe = .Classe Else CurrentDoc.SetClasseNull()
                    If String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it" Then
                        If Not .IsONUDSNull Then CurrentDoc.ONUDS = .ONUDS.ToUpperInvariant Else CurrentDoc.SetONUDSNull()
                    Else
                        If Not .IsDescriptionNull Then CurrentDoc.ONUDS = .Description.ToUpperInvariant Else CurrentDoc.SetONUDSNull()
                    End If

                    If Not .IsCodiceClassificazioneNull Then CurrentDoc.CodiceClassificazione = .CodiceClassificazione Else CurrentDoc.SetCodiceClassificazioneNull()
                    If Not .IsGINull Then CurrentDoc.GI = .GI Else CurrentDoc.SetGINull()
                    If Not .IsDisposizioniSpecialiNull Then
                        CurrentDoc.DisposizioniSpeciali = .DisposizioniSpeciali
                    Else
                        CurrentDoc.SetDisposizioniSpecialiNull()
                    End If
                    If Not .IsQTALimitateNull Then
                        Me.QtaLimitate = .QTALimitate
                    Else
                        Me.QtaLimitate = String.Empty
                    End If
                    If Not .IsQTAEsentiNull Then
                        Me.QtaEsenti = .QTAEsenti
                    Else
                        Me.QtaEsenti = String.Empty
                    End If
                    If Not .IsCodiceRestrizioneGalleriaNull Then CurrentDoc.CodiceRestrizioneGalleria = .CodiceRestrizioneGalleria Else CurrentDoc.SetCodiceRestrizioneGalleriaNull()
                    If Not .IsKemlerNull Then CurrentDoc.Kemler = .Kemler Else CurrentDoc.SetKemlerNull()
                End With
                Passo(enPassoTipo.P6ClassificazioneFinita)
            Else
                CurrentDoc.SetClasseNull()
                CurrentDoc.SetONUDSNull()
                CurrentDoc.SetCodiceClassificazioneNull()
                CurrentDoc.SetGINull()
                CurrentDoc.SetDisposizioniSpecialiNull()
                Me.QtaLimitate = String.Empty
                Me.QtaEsenti = String.Empty
                CurrentDoc.SetCodiceRestrizioneGalleriaNull()
                CurrentDoc.SetKemlerNull()
            End If
        End If
    End Sub
#End Region

    ' ________________________________________________________________________
    ' LINKLABEL
    ' ________________________________________________________________________
#Region "Notifiche SelezioneIndice"
    ''' <summary>
    ''' Both links raise the same request.
    ''' </summary>
    Private Sub labAva_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles labAvaHP.LinkClicked, labAva.LinkClicked
        RaiseEvent eRequestAva()
    End Sub
#End Region

    ' ________________________________________________________________________
    ' ROUTINE
    ' ________________________________________________________________________
#Region "Routine"
    ''' <summary>
    ''' Bolds the step label while its control has focus; priFocusLost sets it back to regular.
    ''' </summary>
    Private Sub priFocusGot(ByRef lab As Label)
        lab.Font = New Font(lab.Font, FontStyle.Bold)
    End Sub
    Private Sub priFocusLost(ByRef lab As Label)
        lab.Font = New Font(lab.Font, FontStyle.Regular)
    End Sub
#End Region

#Region "New"
    ''' <summary>
    ''' The default-font adjustment is skipped in the designer and applied only at run time.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If Not App.BaseApp.DesignMode Then
            App.BaseApp.FixDefaultFont(Me.Controls)
        End If
    End Sub
#End Region

End Class
End Namespace
