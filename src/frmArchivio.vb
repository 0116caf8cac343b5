Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.ADR.UI

Public Class frmArchivio
    Implements IAppWinStylePrint
    ''' <summary>
    ''' Gestore dei report
    ''' </summary>
    Protected rptManager As Framework.UI.Reports.absReportMan

    Private dsADR As Datasets.adrfuDataSet = Nothing   'Tabelle di origine del gestionale
    Private byFilterFlags As enFilterMode = enFilterMode.Tutti                    'Filtro da applicare
    Private sFilterText As String = String.Empty                                  'Testo specificato nel filtro 
    Private sFilterCIAzienda As String = String.Empty

    ''' <summary>
    ''' Every action works on this instance. Rows loaded by priLoadRow and the report data all live
    ''' here, so replacing it discards them.
    ''' </summary>
    Public Property DataSource() As Datasets.adrfuDataSet
        Get
            Return dsADR
        End Get
        Set(ByVal nuovoDataSource As Datasets.adrfuDataSet)
            dsADR = nuovoDataSource
        End Set
    End Property
    Public Property FilterFlags() As enFilterMode
        Get
            Return byFilterFlags
        End Get
        Private Set(ByVal value As enFilterMode)
            byFilterFlags = value
        End Set
    End Property
    Public Property FilterText() As String
        Get
            Return sFilterText
        End Get
        Set(ByVal value As String)
            sFilterText = value
        End Set
    End Property
    Public Property FilterCIAzienda() As String
        Get
            Return sFilterCIAzienda
        End Get
        Set(ByVal value As String)
            sFilterCIAzienda = value
        End Set
    End Property
    Public Sub Reload(ByVal byNuovoFilterFlags As enFilterMode, ByVal sNuovoFilterText As String, ByVal gGUIDAzienda As Guid, ByVal sCIAzienda As String)
        Me.FilterFlags = byNuovoFilterFlags
        Me.FilterText = sNuovoFilterText
        ' The company name is kept only with a company GUID, so an empty GUID also drops it from
        ' the title.
        If gGUIDAzienda <> Guid.Empty Then
            Me.FilterCIAzienda = sCIAzienda
        Else
            Me.FilterCIAzienda = String.Empty
        End If
        ' The grid filters must be set before priAggiornaTitolo, which reads the ONU, CER, CI and
        ' date filters back from grdDoc.
        grdDoc.SetFilter(Me.FilterFlags, Me.FilterText, gGUIDAzienda)
        grdDoc.Filtra()

        priAggiornaTitolo()
    End Sub

    Public Function OpenSelection() As Boolean
        Dim bRes As Boolean = False

        ' An empty selection opens nothing and returns False.
        Dim dctSel As Dictionary(Of Guid, String) = grdDoc.SelectedItems
        Try
            ' The form must be an MDI child of mdiMain; otherwise the error is logged and False
            ' returned. Documents that come before a rejected row in the selection are already
            ' open when the loop stops.
            Dim objParent As mdiMain = Me.MdiParent
            For Each gKey As Guid In dctSel.Keys
                Dim sTipo As String = dctSel(gKey)
                Select Case sTipo
                    Case "ON", "CE", "DOC"
                        objParent.OpenScheda(gKey)
                        bRes = True
                    Case "ES", "ESE"
                        objParent.OpenCalcolo(gKey)
                        bRes = True
                    Case "CL", "CLA"
                        objParent.OpenRicerca(gKey)
                        bRes = True
                    Case "RO", "ROW"
                        'Non è previsto che quest'azione venga chiamata su una riga vuota
                        bRes = Not BaseApp.Current.EventMan.Generate(10321)
                        Exit For
                    Case "*"
                        'Non è previsto che quest'azione venga chiamata su una riga di più oggetti alla volta
                        bRes = Not BaseApp.Current.EventMan.Generate(11923)
                        Exit For
                    Case Else
                        'Non è previsto che quest'azione venga chiamata da una riga chiusa
                        bRes = Not BaseApp.Current.EventMan.Generate(11920)
                        Exit For
                End Select
            Next
        Catch ex As Exception
            bRes = False
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        Return bRes
    End Function
    ''' <summary>
    ''' Duplica un documento
    ''' </summary>
    Public Function CloneSelection() As Boolean
        Dim bRes As Boolean = False
        Dim dctSel As Dictionary(Of Guid, String) = grdDoc.SelectedItems

        Try
            If dctSel.Count > 0 Then

                'E' importante chiamare AcceptChanges sul Data Set 
                'altrimenti le modifiche introdotte nel DS saranno propagate al UPDATE e SI AVRA' IL SOVRASCRIVIMENTO DA PARTE DEL DS
                dsADR.AcceptChanges()

                For Each gKey As Guid In dctSel.Keys
                    Dim sTipo As String = dctSel(gKey)
                    Select Case sTipo
                        Case "*"
                            'Non è previsto che quest'azione venga chiamata su una riga di più oggetti alla volta
                            bRes = Not BaseApp.Current.EventMan.Generate(10953)
                            Exit For
                        Case String.Empty
                            'La riga è vuota e nessuna info sul tipo
                            bRes = Not BaseApp.Current.EventMan.Generate(10950)
                            Exit For
                        Case "ROW"
                            'La riga è vuota e nessuna info sul tipo
                            bRes = Not BaseApp.Current.EventMan.Generate(10351)
                            Exit For

                    End Select

                    Dim drCur As DataRow = priLoadRow(gKey, sTipo)

                    ' Se la riga corrente non c'è
                    If drCur Is Nothing Then
                        bRes = Not BaseApp.Current.EventMan.Generate(10958)
                        Exit For
                    End If

                    ' Definisce lo Stato 
                    Dim sStato As String = String.Empty
                    ' When Stato is null the grid type is used, so the bin test below also works
                    ' for rows without a state. Documents whose state ends in X are not duplicated
                    ' and raise no message.
                    If Not drCur.IsNull("Stato") Then
                        sStato = drCur.Item("Stato").ToString
                    Else
                        sStato = sTipo
                    End If

                    ' Verifica dello Stato: Solo se lo stato non è eliminato...
                    If Not sStato.EndsWith("X") Then

                        'Accetta l'inserimento del nuovo elemento
                        'Nuovo ID
                        drCur.SetAdded()
                        ' SetAdded, just above, turns the loaded row itself into the copy. The
                        ' next Update issues an INSERT instead of an UPDATE, and the original
                        ' document stays in the database untouched. SetAdded is only accepted on
                        ' an Unchanged row, so it has to come before the GUID and date edits.
                        ' Edits made after it leave the row Added.
                        Dim gID As Guid = Guid.NewGuid
                        ' The inserted copy needs its own key. After this line the in-memory row
                        ' carries the new GUID, so the original document is no longer in dsADR. A
                        ' later action on it reloads it from the database.
                        drCur.Item("GUID") = gID

                        'Accesso le colonne minime (ma nessuna specificatamente riservata alla tabella figlia)
                        drCur.Item("dtDoc") = Now

                        ' The suffix is applied only when the result is shorter than MaxLength -
                        ' 1; otherwise the copy keeps the original CI. Example with MaxLength 50
                        ' and a 7-character suffix: the limit is 49. A 40-character CI gives 48
                        ' and is used. A 41-character CI gives 49 and is not.
                        Dim nMaxLen As Integer = drCur.Table.Columns("CI").MaxLength - 1
                        Dim sCIDest As String = drCur.Item("CI").ToString & " " & BaseApp.GetString("(copia)")

                        If sCIDest.Length < nMaxLen Then
                            drCur.Item("CI") = sCIDest
                        End If

                        ' Inserimento delle info specifiche per questo tipo: devo fare un update con ogni tabella figlia e allinearle a questa
                        If TypeOf (drCur) Is Datasets.adrfuDataSet.docSchedaRow Then
                            Using da As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter
                                da.Update(drCur)
                            End Using
                        ElseIf TypeOf (drCur) Is Datasets.adrfuDataSet.docEsenzioneRow Then
                            Using da As New Datasets.adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                                da.Update(drCur)

                                ' Exemption headers and their lines live in the same docEsenzione
                                ' table, linked by GUIDP_Testata. These lines are in memory
                                ' because priLoadRow loads them for types starting with E. Each
                                ' line found for the old header gKey is re-marked Added with a new
                                ' GUID and pointed at the new header gID. The header is written
                                ' first, by the Update just above. A GUID's string form holds only
                                ' hex digits and hyphens, so it needs no escaping inside the
                                ' quotes.
                                Dim ar() As Datasets.adrfuDataSet.docEsenzioneRow = dsADR.docEsenzione.Select(" GUIDP_Testata = '" & gKey.ToString & "' ")
                                For Each drES As Datasets.adrfuDataSet.docEsenzioneRow In ar
                                    With drES
                                        .SetAdded()
                                        .GUID = Guid.NewGuid
                                        .GUIDP_Testata = gID
                                        .dtDoc = Now

                                        da.Update(drES)
                                    End With
                                Next

                            End Using
                        ElseIf TypeOf (drCur) Is Datasets.adrfuDataSet.docRicercaRow Then
                            Using da As New Datasets.adrfuDataSetTableAdapters.docRicercaTableAdapter
                                da.Update(drCur)
                            End Using
                        End If
                    End If
                    'Restituisce il risultato positivo
                    bRes = True
                    If bRes Then grdDoc.Filtra()
                Next
            End If
        Catch ex As Exception
            ' Every adapter Update is a separate call. When one fails, the documents handled
            ' earlier in the loop stay written.
            bRes = Not BaseApp.Current.EventMan.Generate(10959, ex.Message())
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        Return bRes
    End Function
    ''' <summary>
    ''' Elimina i documenti selezionati
    ''' </summary>
    Public Function DeleteSelection() As Boolean
        Dim bRes As Boolean = False
        Dim dctSel As Dictionary(Of Guid, String) = grdDoc.SelectedItems

        Try
            If dctSel.Count > 0 Then
                'Chiede conferma (soprattutto se siamo in modalità di cancellazione definitiva)
                If (FilterFlags And enFilterMode.Cestino) Then
                    BaseApp.Current.EventMan.Generate(11932)
                Else
                    BaseApp.Current.EventMan.Generate(11931)
                End If

                If BaseApp.Current.EventMan.Display = Framework.Core.Log.enMsgBoxResult.Yes Then

                    'E' importante chiamare AcceptChanges sul Data Set 
                    'altrimenti le modifiche introdotte nel DS saranno propagate al UPDATE e SI AVRA' IL SOVRASCRIVIMENTO DA PARTE DEL DS
                    dsADR.AcceptChanges()

                    For Each gKey As Guid In dctSel.Keys
                        Dim sTipo As String = dctSel(gKey)
                        Select Case sTipo
                            Case "*"
                                'Non è previsto che quest'azione venga chiamata su una riga di più oggetti alla volta
                                bRes = Not BaseApp.Current.EventMan.Generate(10933)
                                Exit For
                            Case String.Empty
                                'La riga è vuota e nessuna info sul tipo
                                bRes = Not BaseApp.Current.EventMan.Generate(10930)
                                Exit For
                            Case "ROW"
                                'La riga è vuota e nessuna info sul tipo
                                bRes = Not BaseApp.Current.EventMan.Generate(10331)
                                Exit For

                        End Select

                        Dim drCur As DataRow = priLoadRow(gKey, sTipo)

                        ' Se la riga corrente non c'è
                        If drCur Is Nothing Then
                            bRes = Not BaseApp.Current.EventMan.Generate(10938)
                            Exit For
                        End If

                        ' Definisce lo Stato 
                        Dim sStato As String = String.Empty
                        ' When Stato is null the grid type stands in for it. Deletion has two
                        ' stages. A state not ending in X is moved to the bin by keeping its first
                        ' two letters and appending X: ONU gives ONX, CER gives CEX, ESE gives
                        ' ESX. Only a document whose state already ends in X is removed from the
                        ' database.
                        If Not drCur.IsNull("Stato") Then
                            sStato = drCur.Item("Stato").ToString
                        Else
                            sStato = sTipo
                        End If

                        ' Verifica dello Stato: Se lo stato è già (ed era) eliminato allora lo eliminiamo definitivamente
                        If sStato.EndsWith("X") Then

                            'Caso speciale: essendo legati tra loro (cascade!) posso solo eliminare il padre (la riga presa dalla query e non L'ESE)

                            If sStato.StartsWith("ES") Then

                                ' Purging an exemption header handles its lines one by one before
                                ' the header. Each line is first written with its link to the
                                ' header cleared, then deleted in a second Update. The header row
                                ' itself is deleted afterwards by the generic code below.
                                Dim arES As Datasets.adrfuDataSet.docEsenzioneRow() = dsADR.docEsenzione.Select(" GUIDP_Testata = '" & gKey.ToString & "' ")
                                Using da As New Datasets.adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                                    'Update su ogni docEsenzione figlio al fine di settarne a null le link di composizione
                                    For Each drES As Datasets.adrfuDataSet.docEsenzioneRow In arES
                                        With drES
                                            .SetGUIDP_TestataNull()
                                            da.Update(drES)

                                            'elimination di docEsenzione
                                            .Delete()
                                            da.Update(drES)
                                        End With
                                    Next
                                End Using
                            End If

                            ' Eliminazione di base
                            drCur.Delete()
                        Else
                            ' Al tempo stesso sposta la ricerca in uno stato "eliminato"
                            drCur.Item("Stato") = sStato.Substring(0, 2) & "X"
                        End If

                        ' The matching adapter writes the row in both cases. Delete() becomes a
                        ' DELETE and a changed Stato becomes an UPDATE. A row of any other type is
                        ' changed in memory only.
                        If TypeOf (drCur) Is Datasets.adrfuDataSet.docSchedaRow Then
                            Using da As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter
                                da.Update(drCur)
                            End Using
                        ElseIf TypeOf (drCur) Is Datasets.adrfuDataSet.docEsenzioneRow Then
                            Using da As New Datasets.adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                                da.Update(drCur)
                            End Using
                        ElseIf TypeOf (drCur) Is Datasets.adrfuDataSet.docRicercaRow Then
                            Using da As New Datasets.adrfuDataSetTableAdapters.docRicercaTableAdapter
                                da.Update(drCur)
                            End Using
                        End If

                        'Restituisce il risultato positivo
                        bRes = True
                        'Riapplica il filtro (si spera) per nascondere la riga eliminata o al limite cambiare lo stato suggerito dall'operazione
                        If bRes Then grdDoc.Filtra()
                    Next
                Else
                    ' Declining the confirmation is not an error. True keeps the caller from
                    ' showing a further message.
                    bRes = True

                End If
            End If
        Catch ex As Exception
            ' As in cloning, documents handled before a failure stay deleted or moved to the bin.
            bRes = Not BaseApp.Current.EventMan.Generate(10939, ex.Message())
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        Return bRes
    End Function
    ''' <summary>
    ''' Ripristina i documenti selezionati
    ''' </summary>
    Public Function RestoreSelection() As Boolean
        Dim bRes As Boolean = False
        Dim dctSel As Dictionary(Of Guid, String) = grdDoc.SelectedItems

        Try
            If dctSel.Count > 0 Then

                'E' importante chiamare AcceptChanges sul Data Set 
                'altrimenti le modifiche introdotte nel DS saranno propagate al UPDATE e SI AVRA' IL SOVRASCRIVIMENTO DA PARTE DEL DS
                dsADR.AcceptChanges()

                For Each gKey As Guid In dctSel.Keys
                    Dim sTipo As String = dctSel(gKey)
                    Select Case sTipo
                        Case "*"
                            'Non è previsto che quest'azione venga chiamata su una riga di più oggetti alla volta
                            bRes = Not BaseApp.Current.EventMan.Generate(10943)
                            Exit For
                        Case String.Empty
                            'La riga è vuota e nessuna info sul tipo
                            bRes = Not BaseApp.Current.EventMan.Generate(10940)
                            Exit For
                        Case "ROW"
                            'La riga è vuota e nessuna info sul tipo
                            bRes = Not BaseApp.Current.EventMan.Generate(10341)
                            Exit For

                    End Select

                    Dim drCur As DataRow = priLoadRow(gKey, sTipo)

                    ' Se la riga corrente non c'è
                    If drCur Is Nothing Then
                        bRes = Not BaseApp.Current.EventMan.Generate(10948)
                        Exit For
                    End If

                    ' Definisce lo Stato 
                    Dim sStato As String = String.Empty
                    ' Unlike delete and clone, there is no fallback to the grid type here. A null
                    ' Stato leaves sStato empty and nothing is changed, so the Update below finds
                    ' an Unchanged row and writes nothing.
                    If Not drCur.IsNull("Stato") Then
                        sStato = drCur.Item("Stato").ToString
                    End If

                    ' Verifica dello Stato: Solo se lo stato è cancellato posso ripristinare
                    If sStato.EndsWith("X") Then

                        ' Scelgo lo stato di ripristino tra i due associati allo stato di cancellazione
                        Select Case sStato
                            ' Each bin state maps to one fixed active state. An X state not listed
                            ' here keeps its value.
                            Case "ONX" : sStato = "ONU"
                            Case "CEX" : sStato = "CER"
                            Case "ESX" : sStato = "ESE"
                            Case "CLX" : sStato = "CLA"
                            Case "ROX" : sStato = "ROW"
                        End Select

                        ' Al tempo stesso riabilita la ricerca
                        drCur.Item("Stato") = sStato
                    End If

                    If TypeOf (drCur) Is Datasets.adrfuDataSet.docSchedaRow Then
                        Using da As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter
                            da.Update(drCur)
                        End Using
                    ElseIf TypeOf (drCur) Is Datasets.adrfuDataSet.docEsenzioneRow Then
                        Using da As New Datasets.adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                            da.Update(drCur)
                        End Using
                    ElseIf TypeOf (drCur) Is Datasets.adrfuDataSet.docRicercaRow Then
                        Using da As New Datasets.adrfuDataSetTableAdapters.docRicercaTableAdapter
                            da.Update(drCur)
                        End Using
                    End If

                    'Restituisce il risultato positivo
                    bRes = True
                    'Riapplica il filtro (si spera) per restituirlo alla vista
                    If bRes Then grdDoc.Filtra()
                Next
            End If
        Catch ex As Exception
            ' Documents restored before a failure stay restored.
            bRes = Not BaseApp.Current.EventMan.Generate(10949, ex.Message())
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        Return bRes
    End Function

    Public Function TranslateSelection() As Boolean
        Dim bRes As Boolean = False
        Dim dctSel As Dictionary(Of Guid, String) = grdDoc.SelectedItems
        Try
            If dctSel.Count > 0 Then

                'E' importante chiamare AcceptChanges sul Data Set 
                'altrimenti le modifiche introdotte nel DS saranno propagate al UPDATE e SI AVRA' IL SOVRASCRIVIMENTO DA PARTE DEL DS
                dsADR.AcceptChanges()

                For Each gKey As Guid In dctSel.Keys
                    Dim sTipo As String = dctSel(gKey)

                    Select Case sTipo
                        Case "ON", "ONU", "CE", "CER", "DOC"
                            'Solo in questo caso possiamo tradurre o quanto meno riutilizzare

                            'Accede alla scheda richiesta
                            Dim drCur As DataRow = priLoadRow(gKey, sTipo)

                            ' Se la riga corrente non c'è
                            If drCur Is Nothing Then
                                bRes = Not BaseApp.Current.EventMan.Generate(11968)
                                Exit For
                            End If

                            ' A new translator and dialog are created for every document. The
                            ' words registered with SetWord are the ones GetWord replaces after
                            ' OK.
                            Dim oTranslator As Framework.Localisation.ITranslator = New Framework.Localisation.clTranslatorBing
                            Using frm As New Framework.Localisation.frmTranslator(oTranslator)
                            ' For these types a row returned by priLoadRow comes from docScheda,
                            ' which the cast relies on.
                            With CType(drCur, Datasets.adrfuDataSet.docSchedaRow)
                                'Prepara le parole nel vocabolario
                                If Not .IsCERDSNull Then oTranslator.SetWord(.CERDS)
                                If Not .IsColoreNull Then oTranslator.SetWord(.Colore)
                                If Not .IsLinguaNull Then oTranslator.SetWord(.Lingua)
                                If Not .IsNomeTecnicoNull Then oTranslator.SetWord(.NomeTecnico)
                                If Not .IsOdoreNull Then oTranslator.SetWord(.Odore)
                                If Not .IsONUDSNull Then oTranslator.SetWord(.ONUDS)
                                If Not .IsStatoFisicoNull Then oTranslator.SetWord(.StatoFisico)
                                If Not .IsTrasportatoreNull Then oTranslator.SetWord(.Trasportatore)
                                If Not .IsInfoComplementariNull Then oTranslator.SetWord(.InfoComplementari)
                                If Not .IsUltInformazioniNull Then oTranslator.SetWord(.UltInformazioni)

                                'Prepara il traduttore utilizzando come source quanto definito nel record e come destination quello attuale
                                'Le statements qui sotto USANO il fatto che il form preinizializza una destinazione
                                'quindi sorgente e destinazione differiscono tra loro
                                frm.LocaleIN = .Locale
                                frm.LocaleINEnabled = False
                                frm.LocaleOUTFilter = " CI <> '" & frm.LocaleIN & "' "   'La destinazione non può essere uguale a quella in entrata

                                ' Solo se ha richiesto altro...
                                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    'doppia naming... ci troviamo nella situazione in cui abbiamo già una scheda, la riusiamo o generiamo una nuova in altra lingua?

                                    .SetAdded()
                                    ' As with cloning, the row marked Added just above becomes the
                                    ' translated copy, and the source scheda stays in the
                                    ' database. It needs a new GUID before the INSERT. If the
                                    ' dialog is cancelled, the row is left as it was and the
                                    ' document still counts as done.
                                    .GUID = Guid.NewGuid
                                    .dtDoc = Now

                                    'Traduce le parole che ha scelto di tradurre
                                    If Not .IsCERDSNull Then .CERDS = oTranslator.GetWord(.CERDS)
                                    If Not .IsColoreNull Then .Colore = oTranslator.GetWord(.Colore, 255)
                                    If Not .IsLinguaNull Then .Lingua = oTranslator.GetWord(.Lingua, 50)
                                    If Not .IsNomeTecnicoNull Then .NomeTecnico = oTranslator.GetWord(.NomeTecnico, 255)
                                    If Not .IsOdoreNull Then .Odore = oTranslator.GetWord(.Odore, 255)
                                    If Not .IsONUDSNull Then .ONUDS = oTranslator.GetWord(.ONUDS)
                                    If Not .IsStatoFisicoNull Then .StatoFisico = oTranslator.GetWord(.StatoFisico, 255)
                                    If Not .IsTrasportatoreNull Then .Trasportatore = oTranslator.GetWord(.Trasportatore, 255)
                                    If Not .IsInfoComplementariNull Then .InfoComplementari = oTranslator.GetWord(.InfoComplementari)
                                    If Not .IsUltInformazioniNull Then .UltInformazioni = oTranslator.GetWord(.UltInformazioni)

                                    'Il locale cambia... ovviamente
                                    .Locale = frm.LocaleOUT

                                    'Definisce un CI che possa essere efficace
                                    Dim sCI As String = BaseApp.GetString("<senzanome>")
                                    If Not .IsCINull Then
                                        sCI = .CI
                                    End If
                                    sCI &= " " & .Locale
                                    ' The target locale is appended to the CI, and the result is
                                    ' cut to MaxLength - 1 characters. Example with MaxLength 50
                                    ' and locale "en": a 48-character CI becomes 51 characters and
                                    ' is cut to 49. A null CI starts from the translated
                                    ' "<senzanome>" text.
                                    .CI = Mid(sCI, 1, .Table.Columns("CI").MaxLength - 1)

                                    'Aggiunge solo la traduzione
                                    Using da As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter
                                        da.Update(drCur)
                                    End Using
                                End If
                            End With
                            End Using

                            'Restituisce l'esito positivo
                            bRes = True
                        ' Translation applies only to schede. These types and mixed selections
                        ' stop the loop with a message.
                        Case "ES", "ESE", "CL", "CLA", "RO", "ROW", "*"
                            bRes = Not BaseApp.Current.EventMan.Generate(11963)
                            Exit For 'Ovviamente non una l'abbiamo segalata non possiamo continuare!
                        Case String.Empty

                            bRes = Not BaseApp.Current.EventMan.Generate(11960)
                            Exit For 'Ovviamente non una l'abbiamo segalata non possiamo continuare!
                        Case Else
                            'Non è previsto che quest'azione venga chiamata da una riga chiusa
                            bRes = Not BaseApp.Current.EventMan.Generate(11968)
                            Exit For
                    End Select
                Next
                ' Unlike the other actions, the grid is refreshed once, after the whole selection.
                If bRes Then grdDoc.Filtra()
            End If
        Catch ex As Exception
            bRes = Not BaseApp.Current.EventMan.Generate(11969, ex.Message())
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

        Return bRes
    End Function

    Private Sub priAggiornaTitolo()
        Dim sTitolo As String = String.Empty

        mnuClona.Visible = True
        tbrClona.Visible = True
        tbrRestore.Visible = False
        ' The bin bit is tested on its own, so other bits combined with it still give the bin
        ' title. In the bin, cloning is hidden and restore is shown; every other view does the
        ' reverse.
        If (Me.FilterFlags And enFilterMode.Cestino) = enFilterMode.Cestino Then
            sTitolo = BaseApp.GetString("Cestino")
            picIco.Image = My.Resources.ArcTRA32
            'Salva date le circostanze...
            mnuClona.Visible = False
            tbrClona.Visible = False
            tbrRestore.Visible = True
        Else
            Select Case Me.FilterFlags
                Case enFilterMode.TremcardsRifiuto
                    sTitolo = BaseApp.GetString("Tremcards rifiuto")
                    picIco.Image = My.Resources.ArcCER32
                Case enFilterMode.Classificazioni
                    sTitolo = BaseApp.GetString("Classificazioni rifiuto")
                    picIco.Image = My.Resources.ArcCLA32
                Case enFilterMode.CalcoliEsenzione
                    sTitolo = BaseApp.GetString("Calcoli esenzione")
                    picIco.Image = My.Resources.ArcESE32
                Case enFilterMode.TremcardsMateria
                    sTitolo = BaseApp.GetString("Tremcards materia")
                    picIco.Image = My.Resources.ArcONU32
                Case enFilterMode.TremcardsMateria Or enFilterMode.TremcardsRifiuto
                    sTitolo = BaseApp.GetString("Tutti i documenti")
                    picIco.Image = My.Resources.ArcAll32
                Case Else
                    sTitolo = BaseApp.GetString("Tutti i documenti")
                    picIco.Image = My.Resources.ArcAll32
            End Select
        End If

        ' The company part appears only when Reload was given a company GUID.
        If Not String.IsNullOrEmpty(Me.FilterCIAzienda) AndAlso Not String.IsNullOrEmpty(Me.FilterCIAzienda) Then
            sTitolo = BaseApp.GetStringFormat("{0} dell'azienda {1}", sTitolo, Me.FilterCIAzienda)
        End If

        ' The filter part uses the first of ONU, CER, CI, date and free text that the grid derived
        ' from FilterText. A 4-character ONU or 6-character CER is shown as an exact code, and any
        ' other length as a prefix. Example: "12" gives "con ONU che comincia con 12", while
        ' "1234" gives "con ONU 1234".
        If Not String.IsNullOrEmpty(Me.FilterText) Then
            If Not String.IsNullOrEmpty(grdDoc.FilterONU) Then
                If grdDoc.FilterONU.Length = 4 Then
                    sTitolo = BaseApp.GetStringFormat("{0} con ONU {1}", sTitolo, grdDoc.FilterONU)
                Else
                    sTitolo = BaseApp.GetStringFormat("{0} con ONU che comincia con {1}", sTitolo, grdDoc.FilterONU)
                End If
            ElseIf Not String.IsNullOrEmpty(grdDoc.FilterCER) Then
                If grdDoc.FilterCER.Length = 6 Then
                    sTitolo = BaseApp.GetStringFormat("{0} con CER {1}", sTitolo, grdDoc.FilterCER)
                Else
                    sTitolo = BaseApp.GetStringFormat("{0} con CER che comincia con {1}", sTitolo, grdDoc.FilterCER)
                End If
            ElseIf Not String.IsNullOrEmpty(grdDoc.FilterCI) Then
                sTitolo = BaseApp.GetStringFormat("{0} il cui riferimento comincia con {1}", sTitolo, grdDoc.FilterCI)
            ElseIf Not String.IsNullOrEmpty(grdDoc.FilterDate) Then
                sTitolo = BaseApp.GetStringFormat("{0} in data {1}", sTitolo, grdDoc.FilterDate)
            Else
                sTitolo = BaseApp.GetStringFormat("{0} che contengono il testo {1}", sTitolo, grdDoc.FilterText)
            End If
        End If

        ' The window caption carries the "Archivio - " prefix, while the title panel shows the
        ' bare title.
        Me.Text = BaseApp.GetStringFormat("Archivio - {0}", sTitolo)
        Me.labJunk.Text = sTitolo
    End Sub
    ''' <summary>
    ''' Questa funzione carica il dataset in base al tipo di documento caricato in modo
    ''' che siano sempre presenti le tabelle figlie, in questo modo l'aggiornamento
    ''' avverrà sempre sia sulle tabelle padri (documentazione di tipo con titolo) sia
    ''' su quelle figlie (documenti accessori ed estesi)
    ''' </summary>
    Private Function priLoadRow(ByVal gGUID As Guid, ByVal sTipo As String) As DataRow
        ' Returns the row for gGUID from the table that matches sTipo, loading it and its related
        ' rows into dsADR when it is not already there. It returns Nothing for an unknown type, a
        ' GUID not found, or any exception, which is logged.
        Dim drTarget As DataRow = Nothing

        Try
            'E carica il dettaglio
            Select Case sTipo
                Case "CE", "ON", "DOC"
                    drTarget = dsADR.docScheda.FindByGUID(gGUID)
                    'Di tipo scheda...
                    If Not drTarget Is Nothing Then
                        'Scharico perchè già caricato!
                    Else
                        'Carica in memoria
                        Using da As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter
                            ' ClearBeforeFill = False makes each fill add to the table instead of
                            ' emptying it, so rows loaded earlier for other documents survive. The
                            ' FindByGUID check before it keeps a row from being fetched twice.
                            da.ClearBeforeFill = False
                            da.FillByGUID(dsADR.docScheda, gGUID)
                        End Using

                        'Prendo il riferimento alla scheda che SONO CERTO serva (potrebbe essere una scheda di default)
                        drTarget = dsADR.docScheda.FindByGUID(gGUID)
                        ' Loading cascades. A scheda pulls in its classification as CLA, which
                        ' pulls in its CER and ONU rows and its company. Every company pulls in
                        ' its logo BLOB. The chain ends at BLOB, which loads nothing further.
                        If Not drTarget Is Nothing Then
                            'carica il record del documento (solo nel caso di schede): 
                            'Devo evitare di caricare l'utente e l'azienda che lo generano perchè questo scatena 
                            'la propagazione di dati sensibili o comunque superflui ai fini della generazione del documento
                            If Not drTarget.IsNull("GUIDRicerca") Then priLoadRow(drTarget("GUIDRicerca"), "CLA")

                            'Carica l'azienda che l'ha generato
                            If Not drTarget.IsNull("GUIDP_Azienda") Then priLoadRow(drTarget("GUIDP_Azienda"), "AZIENDA")

                        End If
                    End If
                Case "CL", "CLA"
                    drTarget = dsADR.docRicerca.FindByGUID(gGUID)
                    If Not drTarget Is Nothing Then
                        'Scharico perchè già caricato!
                    Else
                        Using da As New Datasets.adrfuDataSetTableAdapters.docRicercaTableAdapter
                            da.ClearBeforeFill = False
                            da.FillByGUID(dsADR.docRicerca, gGUID)
                        End Using

                        drTarget = dsADR.docRicerca.FindByGUID(gGUID)
                        If Not drTarget Is Nothing Then
                            'Carica l'ONU e il CER, se necessario (se non è già caricato)
                            Dim nIDCER As Integer = If(drTarget.IsNull("IDCER"), 0, CInt(drTarget("IDCER")))
                            Dim nIDONU As Integer = If(drTarget.IsNull("IDONU"), 0, CInt(drTarget("IDONU")))

                            If nIDCER > 0 AndAlso dsADR.CER.FindByID(nIDCER) Is Nothing Then
                                Using da As New Datasets.adrfuDataSetTableAdapters.CERTableAdapter
                                    da.ClearBeforeFill = False
                                    da.FillByID(Me.dsADR.CER, nIDCER)
                                End Using
                            End If
                            If nIDONU > 0 AndAlso dsADR.ONU.FindByID(nIDONU) Is Nothing Then
                                Using da As New Datasets.adrfuDataSetTableAdapters.ONUTableAdapter
                                    da.ClearBeforeFill = False
                                    da.FillByID(Me.dsADR.ONU, nIDONU)
                                End Using
                            End If

                            'Carica l'azienda che l'ha generato
                            If Not drTarget.IsNull("GUIDP_Azienda") Then priLoadRow(drTarget("GUIDP_Azienda"), "AZIENDA")
                        End If

                    End If
                Case "ES", "ESE", "RO", "ROW"
                    drTarget = dsADR.docEsenzione.FindByGUID(gGUID)
                    ' Lines are fetched only when the row itself was missing. A row already in the
                    ' table is returned without reloading its lines.
                    If drTarget Is Nothing Then
                        Using da As New Datasets.adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                            da.ClearBeforeFill = False
                            da.FillByGUID(dsADR.docEsenzione, gGUID)

                            'carica le righe dell'esenzione
                            drTarget = dsADR.docEsenzione.FindByGUID(gGUID)

                            ' A header type (ES, ESE) loads the header and all its lines. A line
                            ' type (RO, ROW) loads the line, then its header and every sibling
                            ' line through GUIDP_Testata.
                            If sTipo.StartsWith("E") Then
                                da.FillByGUIDTestata(dsADR.docEsenzione, gGUID)
                            ElseIf Not drTarget Is Nothing Then
                                'Carica ogni dettaglio connesso
                                With CType(drTarget, Datasets.adrfuDataSet.docEsenzioneRow)
                                    If Not .IsGUIDP_TestataNull Then
                                        Dim gGUIDDett As Guid = .GUIDP_Testata
                                        da.FillByGUID(dsADR.docEsenzione, gGUIDDett)
                                        da.FillByGUIDTestata(dsADR.docEsenzione, gGUIDDett)
                                    End If
                                End With
                            End If
                        End Using
                    End If

                    'Carica l'azienda che l'ha generato
                    If Not drTarget Is Nothing AndAlso Not drTarget.IsNull("GUIDP_Azienda") Then priLoadRow(drTarget("GUIDP_Azienda"), "AZIENDA")

                Case "AZIENDA"
                    drTarget = dsADR.Azienda.FindByGUID(gGUID)
                    'Di tipo azienda...
                    If Not drTarget Is Nothing Then
                        'Scharico perchè già caricato!
                    Else
                        'Carica in memoria
                        Using da As New Datasets.adrfuDataSetTableAdapters.AziendaTableAdapter
                            da.ClearBeforeFill = False
                            da.FillByGUID(dsADR.Azienda, gGUID)
                        End Using
                        drTarget = dsADR.Azienda.FindByGUID(gGUID)
                        If Not drTarget Is Nothing AndAlso Not drTarget.IsNull("GUIDLogo") Then
                            priLoadRow(drTarget("GUIDLogo"), "BLOB")
                        End If
                    End If
                Case "BLOB"
                    'Di tipo documento
                    drTarget = dsADR.fraBLOB.FindByGUID(gGUID)
                    If Not drTarget Is Nothing Then
                        'Scharico perchè già caricato!
                    Else
                        'Carica in memoria
                        Using da As New Datasets.adrfuDataSetTableAdapters.fraBLOBTableAdapter
                            da.ClearBeforeFill = False
                            da.FillByGUID(dsADR.fraBLOB, gGUID)
                        End Using
                        drTarget = dsADR.fraBLOB.FindByGUID(gGUID)
                    End If
            End Select

        Catch ex As Exception
            drTarget = Nothing
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
        Return drTarget
    End Function

    Private Function priPrepareDataForReport(ByVal sClasseReport As String) As Boolean
        Dim dctSel As Dictionary(Of Guid, String) = grdDoc.SelectedItems
        Dim bRes As Boolean = True
        Try
            ' The three document tables are emptied first so the report data holds only the
            ' current selection. Lookup tables such as Azienda, fraBLOB, CER, ONU and Etichetta
            ' are kept and only grow. An empty selection returns False and no report is produced.
            If dctSel.Count > 0 Then

                'Scarica ogni precedente selezione connessa ai documenti:
                dsADR.docScheda.Clear()
                dsADR.docRicerca.Clear()
                dsADR.docEsenzione.Clear()
                dsADR.AcceptChanges()

                'Carica le etichette necessarie per rendere possibile la localizzazione
                If dsADR.Etichetta.Rows.Count = 0 Then
                    Using da As New Datasets.adrfuDataSetTableAdapters.EtichettaTableAdapter
                        da.Fill(dsADR.Etichetta)
                    End Using
                End If

                For Each gKey As Guid In dctSel.Keys
                    Dim sTipo As String = dctSel(gKey)
                    'Carica il record del documento: Devo evitare di caricare l'utente e l'azienda che lo generano perchè questo scatena la propagazione dei dati potenzialmente sensibili
                    priLoadRow(gKey, sTipo)
                Next
                bRes = True
            Else
                bRes = False
            End If
        Catch ex As Exception
            bRes = False
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
        Return bRes
    End Function

    Public Overridable Function PrintPreview() As Boolean Implements IAppWinStylePrint.PrintPreview
        Dim bRes As Boolean = False

        Dim dctSel As Dictionary(Of Guid, String) = grdDoc.SelectedItems
        Dim sTipo As String = grdDoc.SelectedTipo
        Dim dsRP As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource

        ' SelectedTipo is a single code for the whole selection, with "*" standing for several
        ' kinds at once. Only DOC, ESE and CLA have reports.
        Select Case sTipo
            Case "DOC", "ESE", "CLA"
                ' Without an application locale, the report catalogue is opened for "it".
                Me.rptManager = New Reports.clReportMan(sTipo, If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))

                If Not Me.rptManager Is Nothing Then

                    ' An empty name means no report was chosen. That counts as success, with no
                    ' message.
                    Dim sReportName As String = Me.rptManager.ChooseReport(Me)
                    If Not String.IsNullOrEmpty(sReportName) Then
                        If Me.priPrepareDataForReport(sReportName) Then
                            ' A report name ending in ".en" gets English output. CLA reports take
                            ' the LocalReportONU table and ESE reports take LocalReportESE. DOC
                            ' reports never get these two parameters; they receive the whole local
                            ' report dataset instead.
                            If sReportName.EndsWith(".en") AndAlso sTipo <> "DOC" Then
                                Dim sLocTabName As String = If(sTipo = "CLA", "LocalReportONU", "LocalReportESE")
                                Me.rptManager.ReportParameter("LocalisationTable") = dsRP.Tables(sLocTabName)
                                Me.rptManager.ReportParameter("LocaleDestination") = "en"
                            Else
                                Me.rptManager.ReportParameter("LocaleDestination") = Nothing
                            End If
                            If sTipo = "DOC" Then
                                Me.rptManager.ReportParameter("LocalReportDataSource") = dsRP
                            End If
                            Me.rptManager.NomeClasse = sReportName
                            Me.rptManager.DataSetSource = Me.dsADR
                            bRes = Me.rptManager.PrintPreview(Me)
                        End If
                    Else
                        'Se non hanno scelto nessun report allora abbiamo completato la funzione.
                        bRes = True
                    End If
                End If
            Case "ROW"
                'Non è previsto che quest'azione venga chiamata su una riga vuota
                bRes = Not BaseApp.Current.EventMan.Generate(10371)
            Case "*"
                'Non è previsto che quest'azione venga chiamata su una riga di più oggetti alla volta
                bRes = Not BaseApp.Current.EventMan.Generate(11973)
            Case String.Empty
                bRes = Not BaseApp.Current.EventMan.Generate(11970)
            Case Else
                'Non è previsto che quest'azione venga chiamata da una riga chiusa
                bRes = Not BaseApp.Current.EventMan.Generate(11920)
        End Select

        Return bRes
    End Function

    Public Overridable Function PrintMe() As Boolean Implements IAppWinStylePrint.PrintMe
        Dim bRes As Boolean = False

        Dim dctSel As Dictionary(Of Guid, String) = grdDoc.SelectedItems
        Dim sTipo As String = grdDoc.SelectedTipo
        Dim dsRP As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
        Select Case sTipo
            Case "DOC", "ESE", "CLA"

                ' Same sequence as PrintPreview; only the final call differs.
                Me.rptManager = New Reports.clReportMan(sTipo, If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))

                If Not Me.rptManager Is Nothing Then
                    Dim sReportName As String = Me.rptManager.ChooseReport(Me)
                    If Not String.IsNullOrEmpty(sReportName) Then
                        If Me.priPrepareDataForReport(sReportName) Then
                            If sReportName.EndsWith(".en") AndAlso sTipo <> "DOC" Then
                                Dim sLocTabName As String = If(sTipo = "CLA", "LocalReportONU", "LocalReportESE")
                                Me.rptManager.ReportParameter("LocalisationTable") = dsRP.Tables(sLocTabName)
                                Me.rptManager.ReportParameter("LocaleDestination") = "en"
                            Else
                                Me.rptManager.ReportParameter("LocaleDestination") = Nothing
                            End If
                            If sTipo = "DOC" Then
                                Me.rptManager.ReportParameter("LocalReportDataSource") = dsRP
                            End If
                            Me.rptManager.NomeClasse = sReportName
                            Me.rptManager.DataSetSource = Me.dsADR
                            bRes = Me.rptManager.PrintReport()
                        End If
                    Else
                        'Se non hanno scelto nessun report allora abbiamo completato la funzione.
                        bRes = True
                    End If
                End If
            Case "ROW"
                'Non è previsto che quest'azione venga chiamata su una riga vuota
                bRes = Not BaseApp.Current.EventMan.Generate(10371)
            Case "*"
                'Non è previsto che quest'azione venga chiamata su una riga di più oggetti alla volta
                bRes = Not BaseApp.Current.EventMan.Generate(11973)
            Case String.Empty
                bRes = Not BaseApp.Current.EventMan.Generate(11970)
            Case Else
                'Non è previsto che quest'azione venga chiamata da una riga chiusa
                bRes = Not BaseApp.Current.EventMan.Generate(11920)
        End Select

        Return bRes
    End Function

    Public Overridable Function ExportMe() As Boolean Implements IAppWinStylePrint.ExportMe
        Dim bRes As Boolean = False

        Dim dctSel As Dictionary(Of Guid, String) = grdDoc.SelectedItems
        Dim sTipo As String = grdDoc.SelectedTipo
        Dim dsRP As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
        Select Case sTipo
            Case "DOC", "ESE", "CLA"

                ' Same sequence as PrintPreview, plus a default file name; only the final call
                ' differs.
                Me.rptManager = New Reports.clReportMan(sTipo, If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))


                If Not Me.rptManager Is Nothing Then

                    Dim sReportName As String = Me.rptManager.ChooseReport(Me)
                    If Not String.IsNullOrEmpty(sReportName) Then
                        If Me.priPrepareDataForReport(sReportName) Then
                            If sReportName.EndsWith(".en") AndAlso sTipo <> "DOC" Then
                                Dim sLocTabName As String = If(sTipo = "CLA", "LocalReportONU", "LocalReportESE")
                                Me.rptManager.ReportParameter("LocalisationTable") = dsRP.Tables(sLocTabName)
                                Me.rptManager.ReportParameter("LocaleDestination") = "en"
                            Else
                                Me.rptManager.ReportParameter("LocaleDestination") = Nothing
                            End If
                            If sTipo = "DOC" Then
                                Me.rptManager.ReportParameter("LocalReportDataSource") = dsRP
                            End If
                            Me.rptManager.NomeClasse = sReportName
                            Me.rptManager.DataSetSource = Me.dsADR
                            ' Only export sets a default file name.
                            Me.rptManager.DefaultFileName = BaseApp.GetDefaultFileName("Archivio", " ")
                            bRes = Me.rptManager.ExportReport(Me)
                        End If
                    Else
                        'Se non hanno scelto nessun report allora abbiamo completato la funzione.
                        bRes = True
                    End If
                End If
            Case "ROW"
                'Non è previsto che quest'azione venga chiamata su una riga vuota
                bRes = Not BaseApp.Current.EventMan.Generate(10371)
            Case "*"
                'Non è previsto che quest'azione venga chiamata su una riga di più oggetti alla volta
                bRes = Not BaseApp.Current.EventMan.Generate(11973)
            Case String.Empty
                bRes = Not BaseApp.Current.EventMan.Generate(11970)
            Case Else
                'Non è previsto che quest'azione venga chiamata da una riga chiusa
                bRes = Not BaseApp.Current.EventMan.Generate(11920)
        End Select

        Return bRes
    End Function


    Private Sub grdDoc_eRowDoubleClick() Handles grdDoc.eRowDoubleClick
        ' After a False result, the pending EventMan message is shown to the user.
        If Not OpenSelection() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrClona_Click(sender As Object, e As EventArgs) Handles mnuClona.Click, tbrClona.Click
        If Not CloneSelection() Then BaseApp.Current.EventMan.Display()
    End Sub
    Private Sub tbrLocale_Click(sender As Object, e As EventArgs) Handles mnuEditLocale.Click, tbrLocale.Click
        If Not TranslateSelection() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrRestore_Click(sender As Object, e As EventArgs) Handles tbrRestore.Click
        If Not RestoreSelection() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrDel_Click(sender As Object, e As EventArgs) Handles tbrDel.Click, mnuDel.Click
        If Not DeleteSelection() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrPrint_Click(sender As Object, e As EventArgs) Handles tbrPrint.Click, mnuFilePrint.Click
        If Not PrintMe() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrPreview_Click(sender As Object, e As EventArgs) Handles tbrPreview.Click, mnuFilePreview.Click
        If Not PrintPreview() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrPDF_Click(sender As Object, e As EventArgs) Handles tbrPDF.Click, mnuFilePDF.Click
        If Not ExportMe() Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub frmArchivio_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        BaseApp.Current.Indicate()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Font fixing and the theme act on existing controls, so they run after
        ' InitializeComponent. The theme is applied only when a theme manager exists.
        Jallavik.Framework.App.BaseApp.FixDefaultFont(Me.Controls)

        ' Applico Skin 
        If Not BaseApp.Current.ThemeMan Is Nothing Then
            BaseApp.Current.ThemeMan.ApplyApplicationStyle(Me)
        End If

        'Grazie al fatto che abbiamo commutato le nostre tabelle su ralazioni "su bucio sottile" non abbiamo 
        'bisogno di istanziare le destinazioni perchè istanziando la radice istanziamo l'intero albero
        dsADR = New Datasets.adrfuDataSet


    End Sub

    Public ReadOnly Property TitleControls() As System.Windows.Forms.Control() Implements IAppWinStyle.TitleControls
        Get
            ' Only the title panel is handed to the application style as the title area.
            Return {panTitolo}
        End Get
    End Property
End Class
