' Renders a read-only summary of a waste record and a dangerous-goods material as HTML inside an
' HtmlPanel, rebuilding the whole page whenever a displayed value changes. Each public property
' stores its raw text in dicProperties under a localized label through SetValue, and calls
' Aggiorna to regenerate Me.Text only when SetValue reports a change. The label keys in
' dicFieldsCER and dicFieldsONU, filled by priInitList, decide which rows the waste and material
' sections can show. Those dictionaries may also hold prebuilt link or banner markup, which
' Aggiorna prefers over the raw value. Links are object.adr URIs built by priCreateURL; a click
' reaches Navigate through the Navigating handler, which looks the code up in the application's
' local DataSet and shows the description in an HtmlToolTip instead of navigating. SuspendUpdate
' lets callers set many properties and rebuild only once.
Imports Jallavik.Framework
Imports Jallavik.Framework.UI.Navajo.Uri
Imports Jallavik.Framework.UI.Html

Namespace UI

    ''' <remarks>The output HTML code must honor the header XHTML 1.0 Transitional instructions because Below
    ''' the element HEAD there are only elements of type META, TITLE, BASEFONT, LINK, INPUT, FRAME, APPLET, 
    ''' PARAM before &lt; /HEAD&gt;, then further header elements must be closed &lt; /HEAD&gt;.</remarks>
    Public Class ucClassRiepilogoHtml : Inherits HtmlPanel

#Region " Private fields "

        ''' <summary>Hash table contenente le proprietà utilizzate per la compilazione del report.</summary>
        Private dicProperties As Dictionary(Of String, String)
        ''' <summary>
        ''' Per-label markup for the waste section. Its keys are the rows Aggiorna may show under
        ''' the waste caption, and a non-empty value is prebuilt HTML, such as a tooltip link, shown
        ''' instead of the raw value held in dicProperties.
        ''' </summary>
        Private dicFieldsCER As Dictionary(Of String, String)
        ''' <summary>
        ''' Same role as dicFieldsCER for the material section. Keys starting with a space, such as
        ''' the prohibition entry, are not shown as label rows; their markup is written as it is.
        ''' </summary>
        Private dicFieldsONU As Dictionary(Of String, String)

        ''' <summary>Template degli URI utilizzati per gestire i dati mostrati nel Html Panel.</summary>
        Private upObjectURI As UriPattern = Nothing

        ''' <summary>Tooltip</summary>
        ''' <remarks>Per il disegno dei tooltip è stata creata la classe <see cref="HtmlToolTip" />.</remarks>
        Private tTip As HtmlToolTip = Nothing

        ''' <summary>
        ''' Proprietà che indica se mostrare o meno la parte del pannello dedicata ai componenti caratteristici del rifiuto
        ''' </summary>
        Private boBoxRifiuto As Boolean = True

        ''' <summary>
        ''' Proprietà che indica se mostrare o meno la parte del pannello dedicata ai componenti caratteristici della materia
        ''' </summary>
        Private boBoxMateria As Boolean = True

        ''' <summary>
        ''' Proprietà che indica se mostrare o meno la parte del pannello dedicata al disclaimer del riepilogo
        ''' </summary>
        Private boBoxDisclaimer As Boolean = False

        ''' <summary>
        ''' Il pannello html deve ricevere una serie di proprietà tali da rendere possibile il suo aggiornamento.
        ''' Se questa proprietà è attiva, prende la precedenza rispetto all'aggiornamento del pannello e non permette 
        ''' al pannello il proprio aggiornamento.
        ''' Per ristabilire l'aggiornamento automatico del pannello è sufficiente risettare <c>SuspendUpdate = False</c> 
        ''' </summary>
        Private boSuspendUpdate As Boolean = False

        ''' <summary>
        ''' Il non specificato viene mostrato dalle proprietà quando a queste viene assegnata una stringa vuota o null.
        ''' </summary>
        Private sNonSpecificato As String = App.BaseApp.GetString("non specificato")

        ''' <summary>
        ''' Messaggio humano di non selezione di nessun elemento.
        ''' Se stringa vuota non mostra il messaggio.
        ''' </summary>
        Private sNoSelectionMessage As String = String.Empty

#End Region

#Region " Public Properties "
        ''' <summary>
        ''' Proprietà che indica se mostrare o meno la parte del pannello dedicata ai componenti caratteristici del rifiuto
        ''' </summary>
        Public Property BoxRifiuto() As Boolean
            Set(ByVal value As Boolean)
                ' The change test keeps a repeated assignment from rebuilding the whole HTML page.
                ' Every setter in the class follows the same pattern.
                If boBoxRifiuto <> value Then
                    boBoxRifiuto = value
                    Aggiorna()
                End If
            End Set
            Get
                Return boBoxRifiuto
            End Get
        End Property

        ''' <summary>
        ''' Proprietà che indica se mostrare o meno la parte del pannello dedicata ai componenti caratteristici della materia
        ''' </summary>
        Public Property BoxMateria() As Boolean
            Set(ByVal value As Boolean)
                ' Hiding a section only skips its HTML. Its stored values stay in dicProperties
                ' and reappear when the box is shown again.
                If boBoxMateria <> value Then
                    boBoxMateria = value
                    Aggiorna()
                End If
            End Set
            Get
                Return boBoxMateria
            End Get
        End Property

        ''' <summary>
        ''' Proprietà che indica se mostrare o meno la parte del pannello dedicata al disclaimer del riepilogo
        ''' </summary>
        Public Property BoxDisclaimer() As Boolean
            Set(ByVal value As Boolean)
                If boBoxDisclaimer <> value Then
                    boBoxDisclaimer = value
                    Aggiorna()
                End If
            End Set
            Get
                Return boBoxDisclaimer
            End Get
        End Property

        ''' <summary>
        ''' Il pannello html deve ricevere una serie di proprietà tali da rendere possibile il suo aggiornamento.
        ''' Se questa proprietà è attiva, prende la precedenza rispetto all'aggiornamento del pannello e non permette 
        ''' al pannello il proprio aggiornamento.
        ''' Per ristabilire l'aggiornamento automatico del pannello è sufficiente risettare <c>SuspendUpdate = False</c> 
        ''' </summary>
        Public Property SuspendUpdate() As Boolean
            Set(ByVal value As Boolean)
                ' Setting True makes later Aggiorna calls without force return at once. Setting it
                ' back to False goes through Aggiorna immediately, so values assigned while
                ' suspended appear in a single rebuild.
                If boSuspendUpdate <> value Then
                    boSuspendUpdate = value
                    Aggiorna()
                End If
            End Set
            Get
                Return boSuspendUpdate
            End Get
        End Property

        ''' <summary>
        ''' Restituisce il messaggio associato al "non specificato" univoco e costante.
        ''' </summary>
        ''' <remarks>Se l'utente imposta la proprietà su un determinato tipo a una snagola vuota o a [nothing] il 
        ''' sistema imposta un valore di default associato al valore restituito in questa funzione.
        ''' Questo serve a specificare agli utilizzatori del pannello Html la volontà specifica di quel tipo con valore vuoto, 
        ''' oppure la volontà di non fissare alcun valore di guida. In questo modo se la proprietà assume questo valore, significa
        ''' che è stato fissato manualmente.</remarks>
        Public ReadOnly Property NonSpecificato()
            Get
                ' The text is fetched once per instance, in the field initializer, and every
                ' comparison in the class uses that stored copy.
                Return sNonSpecificato
            End Get
        End Property

        ''' <summary>
        ''' Messaggio humano di non selezione di nessun elemento.
        ''' Se stringa vuota non mostra il messaggio.
        ''' </summary>
        Public Property NoSelectionMessage() As String
            Set(ByVal Value As String)
                ' An empty message disables the no-selection box in Aggiorna, which then draws the
                ' section captions even when no value is stored.
                If sNoSelectionMessage <> Value Then
                    sNoSelectionMessage = Value
                    Aggiorna()
                End If
            End Set
            Get
                Return sNoSelectionMessage
            End Get
        End Property

#Region " CER "

        ''' <summary>
        ''' Accede alla proprietà CER
        ''' </summary>
        Public Property CER() As String
            Set(ByVal value As String)
                ' The localized label is both the key in dicProperties and the row caption. It
                ' must match the key added in priInitList; otherwise the value is stored but never
                ' rendered.
                If SetValue(App.BaseApp.GetString("CER"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("CER"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà CER.DS
        ''' </summary>
        Public Property CERDS() As String
            Set(ByVal value As String)
                ' This key differs from the material name's "Denominazione [2]" key, so the waste
                ' name and the material name are stored apart.
                If SetValue(App.BaseApp.GetString("Denominazione"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Denominazione"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà stato fisico
        ''' </summary>
        Public Property StatoFisico() As String
            Set(ByVal value As String)
                If SetValue(App.BaseApp.GetString("Stato fisico"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Stato fisico"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà Caratteristica di pericolo principale.
        ''' </summary>
        Public Property CP() As String
            Set(ByVal value As String)
                ' SetValue runs first, so the raw code is stored or removed before the link markup
                ' is rebuilt. An unchanged value skips both steps and causes no rebuild.
                If SetValue(App.BaseApp.GetString("C.P. Principale"), value) Then
                    ' Empty or sentinel values clear the cached link, so Aggiorna falls back to
                    ' the raw value or the italic sentinel. Or evaluates both sides, and comparing
                    ' Nothing with sNonSpecificato treats Nothing as an empty string.
                    If String.IsNullOrEmpty(value) Or value = sNonSpecificato Then
                        dicFieldsCER(App.BaseApp.GetString("C.P. Principale")) = String.Empty
                    Else
                        ' #Attenzione - non aggiunta nessuna condizione al WHERE o per la selezione
                        Dim sFields As String = "<a href=""{0}"">{1}</a>"
                        ' Single quotes are doubled to fit the DataTable.Select filter syntax that
                        ' Navigate uses later. For value X1 the filter is CI='X1', the link text
                        ' is X1, and DS is the column read for the tooltip.
                        Dim sQuery As String = priCreateURL("adrPericolo", String.Concat("CI='", value.Replace("'", "''"), "'"), "DS")
                        sFields = String.Format(sFields, sQuery, value)
                        dicFieldsCER(App.BaseApp.GetString("C.P. Principale")) = sFields
                    End If
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("C.P. Principale"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà Caratteristica di pericolo secondarie separate dalla "&amp;".
        ''' </summary>
        Public Property CPSec() As String
            Set(ByVal value As String)
                If SetValue(App.BaseApp.GetString("C.P. Secondaria"), value) Then
                    If String.IsNullOrEmpty(value) Or value = sNonSpecificato Then
                        dicFieldsCER(App.BaseApp.GetString("C.P. Secondaria")) = String.Empty
                    Else
                        ' #Attenzione - non aggiunta nessuna condizione al WHERE
                        Dim sArrValues() As String = value.Split(New Char() {"&"c}, StringSplitOptions.RemoveEmptyEntries)
                        Dim sFields As String = String.Empty
                        For Each sValue As String In sArrValues
                            Dim sQuery As String = priCreateURL("adrPericolo", String.Concat("CI='", sValue.Replace("'", "''"), "'"), "DS")
                            ' The first link is written bare and each later one is prefixed with a
                            ' comma and a space, so no trailing separator is produced.
                            If sFields = String.Empty Then
                                sFields = String.Format("<a href=""{0}"">{1}</a>", _
                                                        sQuery, sValue)
                            Else
                                sFields = String.Concat(sFields, String.Format(", <a href=""{0}"">{1}</a>", _
                                                        sQuery, sValue))
                            End If
                        Next
                        dicFieldsCER(App.BaseApp.GetString("C.P. Secondaria")) = sFields
                    End If
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("C.P. Secondaria"))
            End Get
        End Property

#End Region

#Region " ONU "

        ''' <summary>
        ''' Accede al codice ONU
        ''' </summary>
        Public Property ONU() As String
            Set(ByVal Value As String)
                ' The ONU number has no link markup, so Aggiorna prints the raw value, or the
                ' sentinel in italics.
                If SetValue(App.BaseApp.GetString("ONU [1]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("ONU [1]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla classe ONU "CodiceInterno" e "Descrizione"
        ''' </summary>
        Public Property Classe() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Classe [3a]"), value) Then
                    ' Uses the same link scheme as CP, but the codes are looked up in the
                    ' "adrClasse" table. Clearing resets the cached markup, so the row shows the
                    ' raw value or the sentinel.
                    If String.IsNullOrEmpty(value) Or value = sNonSpecificato Then
                        dicFieldsONU(App.BaseApp.GetString("Classe [3a]")) = String.Empty
                    Else
                        Dim sFields As String = "<a href=""{0}"">{1}</a>"
                        Dim sQuery As String = priCreateURL("adrClasse", String.Concat("CI='", value.Replace("'", "''"), "'"), "DS")
                        sFields = String.Format(sFields, sQuery, value)
                        dicFieldsONU(App.BaseApp.GetString("Classe [3a]")) = sFields
                    End If
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Classe [3a]"))
            End Get
        End Property

        ''' <summary>
        ''' Denominazione della materia.
        ''' Maiuscolo forzato.
        ''' </summary>
        Public Property ONUDS() As String
            Set(ByVal Value As String)
                ' Uppercasing happens before SetValue, so the change test compares the uppercased
                ' form. Empty values and the sentinel are left untouched; an uppercased sentinel
                ' could stop matching sNonSpecificato and lose its italic display.
                If Not String.IsNullOrEmpty(Value) AndAlso Value <> NonSpecificato Then Value = Value.ToUpperInvariant
                If SetValue(App.BaseApp.GetString("Denominazione [2]"), Value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Denominazione [2]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà codice di classificazione
        ''' </summary>
        Public Property CodiceClassificazione() As String
            Set(ByVal value As String)
                If SetValue(App.BaseApp.GetString("Codice classificazione [3b]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Codice classificazione [3b]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà Gruppo Imballaggio
        ''' </summary>
        Public Property GI() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("G.I. [4]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("G.I. [4]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà disposizioni speciali.
        ''' </summary>
        Public Property DisposizioniSpeciali() As String
            Set(ByVal Value As String)
                ' Like the other plain material fields, this row has no cached markup and prints
                ' its stored text directly.
                If SetValue(App.BaseApp.GetString("Disposizioni speciali [6]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Disposizioni speciali [6]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà quantità limitate.
        ''' </summary>
        Public Property QtaLimitate() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Quantità limitate [7a]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Quantità limitate [7a]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà quantità esenti.
        ''' </summary>
        Public Property QtaEsenti() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Quantità esenti [7b]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Quantità esenti [7b]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà istruzioni di imballaggio
        ''' </summary>
        Public Property ImballaggioIstruzioni() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Istruzioni di imballaggio [8]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Istruzioni di imballaggio [8]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà disposizioni speciali di imballaggio.
        ''' </summary>
        Public Property ImballaggioDisposizioniSpeciali() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Disposizioni speciali di imballaggio [9a]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Disposizioni speciali di imballaggio [9a]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà disposizioni relative all'imballaggio in comune.
        ''' </summary>
        Public Property ImballaggioDisposizioniInComune() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Disposizioni relative all'imballaggio in comune [9b]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Disposizioni relative all'imballaggio in comune [9b]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà istruzioni di trasporto in cisterne mobili e contenitori per il trasporto alla rinfusa.
        ''' </summary>
        Public Property CisterneIstruzioni() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Istruzioni di trasporto in cisterne mobili e contenitori per il trasporto alla rinfusa [10]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Istruzioni di trasporto in cisterne mobili e contenitori per il trasporto alla rinfusa [10]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà disposizioni speciali relative alle cisterne mobili e contenitori per il trasporto alla rinfusa.
        ''' </summary>
        Public Property CisterneDisposizioniSpeciali() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Disposizioni speciali relative alle cisterne mobili e contenitori per il trasporto alla rinfusa [11]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Disposizioni speciali relative alle cisterne mobili e contenitori per il trasporto alla rinfusa [11]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà codici cisterna per le cisterne ADR.
        ''' </summary>
        Public Property CisterneADRCodice() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Codici cisterna per le cisterne ADR [12]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Codici cisterna per le cisterne ADR [12]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà disposizioni speciali per le cisterne ADR.
        ''' </summary>
        Public Property CisterneADRDisposizioniSpeciali() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Disposizioni speciali per le cisterne ADR [13]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Disposizioni speciali per le cisterne ADR [13]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà veicolo per trasporto in cisterne.
        ''' </summary>
        Public Property VeicoliTrasportoInCisterna() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Veicolo per trasporto in cisterne [14]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Veicolo per trasporto in cisterne [14]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà codice restrizione galleria.
        ''' </summary>
        Public Property CodiceRestrizioneGalleria() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Codice restrizione galleria [15a]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Codice restrizione galleria [15a]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà disposizioni speciali relative al trasporto - Colli
        ''' </summary>
        Public Property DisposizioniSpecialiColli() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Colli [16]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Colli [16]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà disposizioni speciali relative al trasporto - Alla rinfusa
        ''' </summary>
        Public Property DisposizioniSpecialiRinfusa() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Alla rinfusa [17]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Alla rinfusa [17]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà disposizioni speciali relative al trasporto - Carico e scarico.
        ''' </summary>
        Public Property DisposizioniSpecialiCaricoScarico() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Carico e scarico [18]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Carico e scarico [18]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà disposizioni speciali relative al trasporto - Esercizio.
        ''' </summary>
        Public Property DisposizioniSpecialiEsercizio() As String
            Set(ByVal Value As String)
                If SetValue(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Esercizio [19]"), value) Then
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Esercizio [19]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà kemler.
        ''' </summary>
        Public Property Kemler() As String
            Set(ByVal value As String)
                ' Kemler codes get the same tooltip link, looked up in "adrKemler". The raw code
                ' stays in dicProperties and is what the getter returns.
                If SetValue(App.BaseApp.GetString("Kemler [20]"), value) Then
                    If String.IsNullOrEmpty(value) Or value = sNonSpecificato Then
                        dicFieldsONU(App.BaseApp.GetString("Kemler [20]")) = String.Empty
                    Else
                        Dim sFields As String = "<a href=""{0}"">{1}</a>"
                        Dim sQuery As String = priCreateURL("adrKemler", String.Concat("CI='", value.Replace("'", "''"), "'"), "DS")
                        sFields = String.Format(sFields, sQuery, value)
                        dicFieldsONU(App.BaseApp.GetString("Kemler [20]")) = sFields
                    End If
                    Aggiorna()
                End If
            End Set
            Get
                Return GetValue(App.BaseApp.GetString("Kemler [20]"))
            End Get
        End Property

        ''' <summary>
        ''' Accede alla proprietà divieto accordi ADR.
        ''' Valori possibili:
        ''' 0 - trasporto non soggetto a normativa ADR
        ''' 1 - nessun messaggio, viene nascosta questa proprietà
        ''' 2 - trasporto non consentito
        ''' 255 - gestione straordinaria del trasporto
        ''' </summary>
        Public Property Divieto() As String
            Set(ByVal value As String)
                ' The key starts with a space, which marks a hidden entry. Aggiorna writes its
                ' markup without a label, and Clear(sClear) removes it instead of filling it with
                ' the given text.
                If SetValue(" " + App.BaseApp.GetString("Divieto"), value) Then
                    ' Empty or "1" leaves no markup, so nothing is shown for the prohibition,
                    ' although "1" is still stored and returned by the getter.
                    If String.IsNullOrEmpty(value) Or value = "1" Then
                        dicFieldsONU(" " + App.BaseApp.GetString("Divieto")) = String.Empty
                    Else
                        Dim sFields As String = "<p><b><img src=""property:Jallavik.ADR.Bridge.{0}"" />{1}</b></p>"
                        ' Codes 0, 2 and 255 each choose an icon resource name and a localized
                        ' sentence for the paragraph template. For example, "2" gives the Face02
                        ' icon with the transport-not-allowed message.
                        Select Case value
                            Case "0"
                                sFields = String.Format(sFields, "Face01", App.BaseApp.GetString("Il trasporto di questa materia non è soggetto a normativa ADR."))
                            Case "2"
                                sFields = String.Format(sFields, "Face02", App.BaseApp.GetString("Per questa materia non è consentito il trasporto."))
                            Case "255"
                                sFields = String.Format(sFields, "Face03", App.BaseApp.GetString("Questa materia è soggetta a particolari disposizioni che determinano una gestione straordinaria del trasporto. Per maggiori informazioni si consiglia di contattare Jallavik s.r.l."))
                        End Select
                        dicFieldsONU(" " + App.BaseApp.GetString("Divieto")) = sFields
                    End If
                    Aggiorna()
                End If
            End Set
            Get
                ' The getter must use the same space-prefixed key as the setter.
                Return GetValue(" " + App.BaseApp.GetString("Divieto"))
            End Get
        End Property


#End Region

#End Region

#Region " Public Methods"

        ''' <summary>
        ''' Returns the raw stored text for a label, or an empty string when the label has no entry.
        ''' A removed value reads back the same way.
        ''' </summary>
        Public Function GetValue(ByVal sField As String) As String
            If dicProperties.ContainsKey(sField) Then
                Return dicProperties(sField)
            Else
                Return String.Empty
            End If
        End Function

        ''' <summary>
        ''' Reports whether the stored state changed, which every setter uses to decide on a
        ''' rebuild. Null or empty removes the key and returns True only if the key existed. Any
        ''' other text adds or replaces the entry and returns True only if it differs; setting "X"
        ''' twice returns True, then False.
        ''' </summary>
        Public Function SetValue(ByVal sField As String, ByVal sNewValue As String) As Boolean
            ' The function name doubles as the return variable, so paths that end without Return
            ' yield False.
            SetValue = False
            If String.IsNullOrEmpty(sNewValue) Then
                If dicProperties.ContainsKey(sField) Then
                    dicProperties.Remove(sField)
                    SetValue = True
                End If
            Else
                If dicProperties.ContainsKey(sField) Then
                    If dicProperties(sField) <> sNewValue Then
                        dicProperties(sField) = sNewValue
                        Return True
                    End If
                Else
                    dicProperties.Add(sField, sNewValue)
                    Return True
                End If
            End If
        End Function

        ''' <summary>
        ''' Does nothing when no values are stored. Otherwise it empties both markup caches and
        ''' calls priInitList to restore their label keys, then removes the values. The row layout
        ''' survives, old links are gone, and one rebuild follows.
        ''' </summary>
        Public Sub Clear()
            If dicProperties.Count > 0 Then
                dicFieldsCER.Clear()
                dicFieldsONU.Clear()
                ' Without this step the sections would have no rows, because Aggiorna enumerates
                ' only the keys of these two dictionaries.
                priInitList()
                dicProperties.Clear()
                Aggiorna()
            End If
        End Sub

        ''' <summary>
        ''' Puts the given text into every visible row, for example the NonSpecificato sentinel to
        ''' mark every field as unspecified, and removes the hidden space-prefixed entries. It
        ''' writes through SetValue rather than the property setters, so the link markup cached in
        ''' dicFieldsCER and dicFieldsONU is left as it is.
        ''' </summary>
        Public Sub Clear(ByVal sClear As String)
            ' Only dicProperties changes inside these loops, so calling SetValue does not modify
            ' the key collection being enumerated.
            For Each sKey As String In dicFieldsCER.Keys
                If Not sKey.StartsWith(" ") Then
                    SetValue(sKey, sClear)
                Else
                    SetValue(sKey, String.Empty)
                End If
            Next

            For Each sKey As String In dicFieldsONU.Keys
                If Not sKey.StartsWith(" ") Then
                    SetValue(sKey, sClear)
                Else
                    SetValue(sKey, String.Empty)
                End If
            Next
            ' Rebuilds once at the end, even if no value changed, unless updates are suspended.
            Aggiorna()
        End Sub

        ''' <summary>
        ''' Normal refresh path used by every setter; it honours SuspendUpdate.
        ''' </summary>
        Public Function Aggiorna() As Boolean
            Return Aggiorna(False)
        End Function

        ''' <summary>
        ''' Builds the full page into Me.Text and returns True. It returns False when skipped or
        ''' when an exception was caught. Pass True to render while SuspendUpdate is set.
        ''' </summary>
        Public Function Aggiorna(ByVal boForza As Boolean) As Boolean
            Aggiorna = False
            Try
                ' In the designer, or while suspended without force, the panel is left untouched
                ' and the function returns False.
                If App.BaseApp.DesignMode Or (boSuspendUpdate And Not boForza) Then Exit Function
                'Stringbuilder che costruirà il testo html
                Dim oStrHtml As New Text.StringBuilder(1024)
                oStrHtml.AppendLine("<html>")
                oStrHtml.AppendLine("<head>")
                oStrHtml.AppendLine("<link rel=""Stylesheet"" href=""property:Jallavik.ADR.Bridge.Stylesheet"" />")
                oStrHtml.AppendLine("</head>")
                ' The body colour is ButtonFace in hex, the same colour the constructor gives to
                ' BackColor.
                oStrHtml.AppendLine("<body bgcolor=" + priConvertColorHex(SystemColors.ButtonFace) + ">")
                ' The no-selection box replaces both data sections only when no value is stored at
                ' all and a message is set. With an empty message, the empty sections are drawn
                ' instead.
                If dicProperties.Count = 0 And Not String.IsNullOrEmpty(NoSelectionMessage) Then
                    'Non viene selezionato nulla
                    oStrHtml.Append("<blockquote class=captioninf><img src=""property:Jallavik.ADR.Bridge.Info"" /> ")
                    oStrHtml.Append(App.BaseApp.GetString("Nessun elemento selezionato"))
                    oStrHtml.AppendLine("</blockquote>")
                    oStrHtml.AppendLine("<blockquote class=grayhole>")
                    oStrHtml.AppendFormat("<p>{0}</p>", NoSelectionMessage)
                    oStrHtml.AppendLine("</blockquote>")
                Else
                    If boBoxRifiuto Then
                        'Dic Rifiuto
                        oStrHtml.Append("<blockquote class=captioncer><img src=""property:Jallavik.ADR.Bridge.Rifiuto"" /> ")
                        oStrHtml.Append(App.BaseApp.GetString("Dati rifiuto"))
                        oStrHtml.AppendLine("</blockquote>")
                        oStrHtml.AppendLine("<blockquote class=grayhole>")
                        ' Rows follow the label keys, not dicProperties, so a stored value whose
                        ' label is not a key here is never shown.
                        For Each sKey As String In dicFieldsCER.Keys
                            Dim sValue As String = GetValue(sKey)
                            Dim sField As String = dicFieldsCER(sKey)
                            ' Space-prefixed keys are skipped in this section; only the material
                            ' section writes such entries.
                            If Not sKey.StartsWith(" ") Then
                                ' Precedence for each row: the sentinel wins and is shown in
                                ' italics, then cached markup such as a link, then the raw value.
                                ' A row with neither a value nor markup is omitted.
                                If sValue = sNonSpecificato Then
                                    oStrHtml.AppendFormat("<p><b>{0}</b>: <i>{1}</i></p>", sKey, sValue)
                                    oStrHtml.AppendLine()
                                ElseIf Not String.IsNullOrEmpty(sField) Then
                                    oStrHtml.AppendFormat("<p><b>{0}</b>: {1}</p>", sKey, sField)
                                    oStrHtml.AppendLine()
                                ElseIf Not String.IsNullOrEmpty(sValue) Then
                                    oStrHtml.AppendFormat("<p><b>{0}</b>: {1}</p>", sKey, sValue)
                                    oStrHtml.AppendLine()
                                End If
                            End If
                        Next
                        oStrHtml.AppendLine("</blockquote>")
                    End If
                    If boBoxMateria Then
                        'Dic codice ONU
                        oStrHtml.Append("<blockquote class=captiononu><img src=""property:Jallavik.ADR.Bridge.Materia"" /> ")
                        oStrHtml.Append(App.BaseApp.GetString("Dati materia"))
                        oStrHtml.AppendLine("</blockquote>")
                        oStrHtml.AppendLine("<blockquote class=grayhole>")
                        For Each sKey As String In dicFieldsONU.Keys
                            Dim sValue As String = GetValue(sKey)
                            Dim sField As String = dicFieldsONU(sKey)
                            If Not sKey.StartsWith(" ") Then
                                ' Same precedence as in the waste section: sentinel in italics,
                                ' then cached markup, then the raw value.
                                If sValue = sNonSpecificato Then
                                    oStrHtml.AppendFormat("<p><b>{0}</b>: <i>{1}</i></p>", sKey, sValue)
                                    oStrHtml.AppendLine()
                                ElseIf Not String.IsNullOrEmpty(sField) Then
                                    oStrHtml.AppendFormat("<p><b>{0}</b>: {1}</p>", sKey, sField)
                                    oStrHtml.AppendLine()
                                ElseIf Not String.IsNullOrEmpty(sValue) Then
                                    oStrHtml.AppendFormat("<p><b>{0}</b>: {1}</p>", sKey, sValue)
                                    oStrHtml.AppendLine()
                                End If
                            Else
                                ' Hidden entries, such as the prohibition banner, are emitted as
                                ' complete paragraphs with no label. When their markup is empty,
                                ' nothing is written.
                                If Not String.IsNullOrEmpty(sField) Then
                                    oStrHtml.AppendLine(sField)
                                End If
                            End If
                        Next
                        oStrHtml.AppendLine("</blockquote>")
                    End If
                End If
                ' The disclaimer does not depend on the selection state. It is appended after
                ' either the data sections or the no-selection box.
                If boBoxDisclaimer Then
                    'Disclaimer
                    oStrHtml.Append("<blockquote class=captionwar><img src=""property:Jallavik.ADR.Bridge.Warning"" /> ")
                    oStrHtml.Append(App.BaseApp.GetString("Attenzione!"))
                    oStrHtml.AppendLine("</blockquote>")
                    oStrHtml.AppendLine("<blockquote class=grayhole>")
                    ' Both disclaimer texts come from the project resources; the first is bold,
                    ' and a blank paragraph separates them.
                    oStrHtml.AppendFormat("<p><b>{0}</b></p>", My.Resources.Disclaimer1)
                    oStrHtml.AppendLine("<p>  <br></p>")
                    oStrHtml.AppendFormat("<p>{0}</p>", My.Resources.Disclaimer2)
                    oStrHtml.AppendLine("</blockquote>")
                End If
                oStrHtml.AppendLine("</body>")
                oStrHtml.AppendLine("</html>")
                ' Assigning Text replaces the whole document shown by the panel each time.
                Me.Text = oStrHtml.ToString
                Return True
            Catch ex As Exception
                ' On failure the error is logged, an error page replaces the content, and the
                ' function returns False.
                Aggiorna = False
                App.BaseApp.Current.GlobalLogger.Append(ex)
                Dim oStrHtml As New Text.StringBuilder(1024)
                ' The inner Try guards against a second failure while building the error page, for
                ' example in GetString or priConvertColorHex. Its message is appended in place of
                ' the rest of the page.
                Try
                    oStrHtml.AppendLine("<html>")
                    oStrHtml.AppendLine("<head>")
                    oStrHtml.AppendLine("<link rel=""Stylesheet"" href=""property:Jallavik.ADR.Bridge.Stylesheet"" />")
                    oStrHtml.AppendLine("</head>")
                    oStrHtml.AppendLine("<body bgcolor=" + priConvertColorHex(SystemColors.ButtonFace) + ">")
                    oStrHtml.Append("<blockquote class=captionwar><img src=""property:Jallavik.ADR.Bridge.Warning"" /> ")
                    oStrHtml.Append(App.BaseApp.GetString("Attenzione!"))
                    oStrHtml.AppendLine("</blockquote><p>")
                    oStrHtml.AppendLine("<blockquote class=grayhole>")
                    oStrHtml.Append(App.BaseApp.GetString("Si è verificata un'eccezione non gestita in fase di aggiornamento del pannello."))
                    oStrHtml.AppendLine("</p><p>  <br></p>")
                    oStrHtml.AppendLine(ex.Message)
                    oStrHtml.AppendLine("<p>  <br></p><p>")
                    oStrHtml.Append(App.BaseApp.GetString("Se il problema persiste, contattare Jallavik s.r.l."))
                    oStrHtml.AppendLine("</p></blockquote>")
                Catch exInner As Exception
                    oStrHtml.AppendLine(exInner.Message)
                Finally
                    ' Finally closes body and html whatever happened, so the assigned text always
                    ' ends the document envelope.
                    oStrHtml.AppendLine("</body>")
                    oStrHtml.AppendLine("</html>")
                End Try
                Me.Text = oStrHtml.ToString
            End Try
        End Function

        ''' <summary>
        ''' Parses the string into a Uri. A malformed string throws inside the Try, is logged, and
        ''' yields False.
        ''' </summary>
        Public Function Navigate(ByVal sURL As String) As Boolean
            Navigate = False
            Try
                ' Delegates to the Uri overload, so both entry points share its tooltip handling
                ' and error logging.
                Navigate = Me.Navigate(New System.Uri(sURL))
            Catch ex As Exception
                Navigate = False
                App.BaseApp.Current.GlobalLogger.Append(ex)
            End Try
        End Function

        ''' <summary>
        ''' Returns True only when the link is an object.adr tooltip link and the tooltip was shown.
        ''' The Navigating handler uses this result to cancel navigation, so other links are left
        ''' for the panel to follow.
        ''' </summary>
        Public Function Navigate(ByVal uURL As System.Uri) As Boolean
            Navigate = False
            Try
                If uURL.Host = "object.adr" Then
                    ' The local dicProperties shadows the field, so the parsed template variables
                    ' never touch the displayed values. Parsing against the pattern that
                    ' priCreateURL expands yields the Finestra, Table, Select and Column
                    ' variables.
                    Dim dicProperties As Dictionary(Of String, String) = CType(upObjectURI.Parse(uURL.ToString), Dictionary(Of String, String))
                    ' ContainsValue checks that some variable equals "tooltip"; in links built by
                    ' priCreateURL, that variable is the window name.
                    If dicProperties.ContainsValue("tooltip") AndAlso _
                        dicProperties.ContainsKey("Table") AndAlso _
                        dicProperties.ContainsKey("Column") Then
                        Dim sText As String = "<img src=""property:Jallavik.ADR.Bridge.Info"" /><b> " + App.BaseApp.GetString("Informazione") + "</b><p>{0}</p>"
                        Dim sInfo As String = App.BaseApp.GetString("Nessuna informazione trovata per questo elemento.")
                        Dim sTable As String = dicProperties.Item("Table")
                        ' Select is read without a ContainsKey check; if it is absent, the indexer
                        ' throws and the catch returns False.
                        Dim sWhere As String = dicProperties.Item("Select")
                        Dim sColName As String = dicProperties.Item("Column")
                        'Apre per verificare il testo dell'informazione da mostrare
                        If App.BaseApp.Current.LocaleDataSet.Tables.Contains(sTable) Then
                            ' The filter is the Select text, for example CI='X1', and only the
                            ' first matching row is used.
                            Dim oArrRows() As DataRow = App.BaseApp.Current.LocaleDataSet.Tables(sTable).Select(sWhere)
                            If oArrRows.Length > 0 Then
                                Dim oRow As DataRow = oArrRows(0)
                                If oRow.Table.Columns.Contains(sColName) AndAlso Not oRow.IsNull(sColName) Then
                                    sInfo = oRow.Item(sColName).ToString
                                End If
                            End If
                        End If
                        tTip.ToolTipTitle = App.BaseApp.GetString("Informazione")
                        ' The formatted HTML goes to the tooltip configured in the constructor,
                        ' with this control as owner.
                        tTip.Show(String.Format(sText, sInfo), Me)
                        Return True
                    End If
                End If
            Catch ex As Exception
                Navigate = False
                App.BaseApp.Current.GlobalLogger.Append(ex)
            End Try
        End Function
#End Region

#Region " Private Methods"

        ''' <summary>
        ''' Adds the label keys that define which rows each section can show, all with empty markup.
        ''' Add throws on a duplicate key, so this runs only on emptied dictionaries, as in the
        ''' constructor and Clear().
        ''' </summary>
        Private Sub priInitList()
            dicFieldsCER.Add(App.BaseApp.GetString("CER"), String.Empty)
            dicFieldsCER.Add(App.BaseApp.GetString("Denominazione"), String.Empty)
            dicFieldsCER.Add(App.BaseApp.GetString("Stato fisico"), String.Empty)
            dicFieldsCER.Add(App.BaseApp.GetString("C.P. Principale"), String.Empty)
            dicFieldsCER.Add(App.BaseApp.GetString("C.P. Secondaria"), String.Empty)

            ' The leading space marks the prohibition entry as a hidden row; it is added first to
            ' the material dictionary.
            dicFieldsONU.Add(" " + App.BaseApp.GetString("Divieto"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("ONU [1]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Classe [3a]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Denominazione [2]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Codice classificazione [3b]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("G.I. [4]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Disposizioni speciali [6]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Quantità limitate [7a]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Quantità esenti [7b]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Istruzioni di imballaggio [8]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Disposizioni speciali di imballaggio [9a]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Disposizioni relative all'imballaggio in comune [9b]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Istruzioni di trasporto in cisterne mobili e contenitori per il trasporto alla rinfusa [10]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Disposizioni speciali relative alle cisterne mobili e contenitori per il trasporto alla rinfusa [11]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Codici cisterna per le cisterne ADR [12]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Disposizioni speciali per le cisterne ADR [13]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Veicolo per trasporto in cisterne [14]"), String.Empty)
            ' No property writes this label, so calling SetValue with it directly is the only way
            ' to fill the row.
            dicFieldsONU.Add(App.BaseApp.GetString("Categoria di trasporto [15]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Codice restrizione galleria [15a]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Colli [16]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Alla rinfusa [17]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Carico e scarico [18]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Disposizioni speciali relative al trasporto - Esercizio [19]"), String.Empty)
            dicFieldsONU.Add(App.BaseApp.GetString("Kemler [20]"), String.Empty)
        End Sub

        ''' <summary>
        ''' Formats a colour as #rrggbb with lowercase hex digits, padding each component to two
        ''' digits. For example, R=240, G=5, B=0 gives "#f00500".
        ''' </summary>
        Private Function priConvertColorHex(ByVal col As System.Drawing.Color) As String
            priConvertColorHex = "#"
            For Each by As Byte In New Byte() {col.R, col.G, col.B}
                priConvertColorHex += Convert.ToString(by, 16).PadLeft(2, "0"c)
            Next
        End Function

        Private Function priCreateURL(ByVal sTable As String, ByVal sSelect As String, ByVal sColumn As String) As String
            Dim dic As New Dictionary(Of String, String)
            ' The template text comes from the pattern created in the constructor, so this must
            ' not run before upObjectURI is set.
            Dim upObject As String = upObjectURI.ToString
            'Finestra
            dic.Add("Finestra", "tooltip")
            'Valori
            dic.Add("Table", sTable)
            dic.Add("Select", sSelect)
            dic.Add("Column", sColumn)
            Dim ir As IResolver = New clDictionaryResolver(dic)
            Return UriTemplate.Expand(upObject, ir)
        End Function

        ''' <summary>
        ''' Wraps text into paragraphs, closing one after the word that brings the running character
        ''' count (spaces not counted) to 50 or more. Words of 30 and 25 characters give
        ''' "&lt;p&gt;w1 w2 &lt;/p&gt;&lt;p&gt;&lt;/p&gt;", since each word keeps a trailing space.
        ''' </summary>
        Private Function priTestoACapo(ByVal sInput As String) As String
            priTestoACapo = "<p>"
            Try
                Dim arr() As String = sInput.Split(New Char() {" "c})
                Dim i As Integer = 0
                For Each s As String In arr
                    priTestoACapo &= s & " "
                    i += s.Length
                    If i >= 50 Then
                        priTestoACapo &= "</p><p>"
                        i = 0
                    End If
                Next
                priTestoACapo &= "</p>"
            Catch ex As Exception
                ' If splitting fails, for instance on Nothing input, the raw input is returned
                ' without paragraphs and the error is logged.
                priTestoACapo = sInput
                App.BaseApp.Current.GlobalLogger.Append(ex)
            End Try
        End Function

#End Region

#Region " Costructor "

        ''' <summary>
        ''' Order matters: the URI pattern comes first because setters and Navigate depend on it,
        ''' and the dictionaries must exist before priInitList fills them.
        ''' </summary>
        Public Sub New()
            upObjectURI = UriPattern.Create("http://object.adr/{Finestra}?Table={Table}&Select={Select}&Column={Column}")

            dicProperties = New Dictionary(Of String, String)
            dicFieldsCER = New Dictionary(Of String, String)
            dicFieldsONU = New Dictionary(Of String, String)
            priInitList()

            ' The tooltip is owner-drawn so that HtmlToolTip paints the content passed to Show,
            ' and its width is fixed at 400.
            tTip = New HtmlToolTip
            tTip.OwnerDraw = True
            tTip.Tag = String.Empty
            tTip.Width = 400
            Me.BackColor = SystemColors.ButtonFace
        End Sub

#End Region

#Region " Events "

        ''' <summary>
        ''' Cancels the panel's own navigation exactly when Navigate handled the link as a tooltip.
        ''' Failures inside Navigate return False, so such links are followed normally.
        ''' </summary>
        Private Sub ucClassRiepilogoHtml_Navigating(sender As Object, e As Jallavik.Framework.UI.Html.NavigatingCancelEventArgs) Handles Me.Navigating
            e.Cancel = Me.Navigate(e.Href)
        End Sub

#End Region

    End Class

End Namespace
