' Edits one docScheda record, identified by GUIDDoc, inside an MDI window. The constructor creates
' the dataset and binds the company combo and the detail controls. Load then fills the dataset
' through table adapters and builds the label and transport grids. Edits made here or in uDocMain
' raise isModi, which drives the save buttons and the window title, and makes closing ask whether
' to save. Salva writes changed or added docScheda rows back; Translate saves, then turns the same
' row into a translated copy with a new key and saves again. The report methods share rptManager
' and feed it dsADR after refreshing the logo table.
Imports Jallavik.Framework
Imports Jallavik.Framework.App
Public Class frmEditScheda
    Inherits Form
#Region "report specific"
    ''' <summary>
    ''' Shared by PrintPreview, PrintMe and ExportMe, each of which creates a "DOC" manager only
    ''' when this is Nothing. PrintPreviewETI replaces it with an "ETI" manager and then sets it
    ''' back to Nothing, so the next document report builds a fresh one.
    ''' </summary>
    Protected rptManager As Jallavik.Framework.UI.Reports.absReportMan
#End Region

    ''' <summary>
    ''' Created in the constructor before Init runs, because Init reads its table names. Every
    ''' adapter fill and report on this form works on this one instance.
    ''' </summary>
    Private dsADR As Datasets.adrfuDataSet = Nothing
    Private bsDoc As BindingSource
    Private bsAziende As BindingSource = Nothing
    ''' <summary>
    ''' Preview control returned by the report manager and hosted in tab page P4. It is reused by
    ''' later refreshes instead of being rebuilt.
    ''' </summary>
    Private uPrw As Reports.ucPreview
    ''' <summary>
    ''' Becomes True once a preview control has been created. After that, PrintPreview only
    ''' refreshes it and does not ask for a report again. It also feeds the toolbar enable rules in
    ''' T1_Selecting.
    ''' </summary>
    Private boInitPreview As Boolean = False

    ''' <summary>
    ''' Suggested export file name, built in Aggiorna from the record's CI, CER and ONU values.
    ''' </summary>
    Private sDefaultFileName As String = String.Empty
    ''' <summary>
    ''' Tick count taken at construction and stored as the "Interval" of the recent-documents entry.
    ''' </summary>
    Private iLastTick As Integer = 0
    ''' <summary>
    ''' Key of the docScheda row this form shows. It must be set through GUIDDoc before Load, since
    ''' Aggiorna fills by it. Translate replaces it with the key of the new copy.
    ''' </summary>
    Private gGUID As Guid = Guid.Empty
    Private sCI As String = String.Empty
    ''' <summary>
    ''' Stato of the loaded row. "ONU" selects the 102xx event codes instead of the 100xx ones in
    ''' save, translate and close messages.
    ''' </summary>
    Private sStato As String = String.Empty
    ''' <summary>
    ''' Starts True and the setter acts only on a change. A form that is never explicitly cleared
    ''' therefore keeps its designer title and still counts as modified.
    ''' </summary>
    Private boIsModi As Boolean = True
    Private boInit As Boolean = False

    Public Property GUIDDoc() As Guid
        Get
            Return gGUID
        End Get
        Set(ByVal value As Guid)
            gGUID = value
        End Set
    End Property

    Public ReadOnly Property CI() As String
        Get
            Return sCI
        End Get
    End Property

    Public ReadOnly Property Stato() As String
        Get
            Return sStato
        End Get
    End Property
    Public Property isModi() As Boolean
        Get
            Return boIsModi
        End Get
        Private Set(ByVal value As Boolean)
            ' Acting only on a real change avoids rewriting the title and the button states on
            ' every keystroke forwarded from uDocMain.
            If value <> boIsModi Then
                boIsModi = value
                Me.tbrSaveDoc.Enabled = boIsModi
                Me.mnuFileSave.Enabled = boIsModi
                ' A record without CI gets the localised placeholder, so the title never shows an
                ' empty name.
                If String.IsNullOrEmpty(Me.CI) Then
                    sCI = BaseApp.GetString("<senzanome>")
                End If

                If boIsModi Then
                    Me.Text = BaseApp.GetString("Tremcards") & " " & Me.CI & " " & BaseApp.GetString("(modificata)")
                Else
                    Me.Text = BaseApp.GetString("Tremcards") & " " & Me.CI
                End If
            End If
        End Set
    End Property
    Public Function Init() As Boolean
        ' Init runs from the constructor. The guard makes further calls return the earlier result
        ' without adding duplicate bindings.
        If Not boInit Then
            Try
                bsAziende = New BindingSource()
                bsAziende.DataMember = dsADR.Azienda.TableName
                bsAziende.DataSource = dsADR
                ' The combo's own binding context is set to the form's, so it uses the same
                ' currency managers as the other bindings on the form.
                comAzienda.ComboBox.BindingContext = BindingContext
                comAzienda.ComboBox.DataSource = bsAziende
                comAzienda.ComboBox.DisplayMember = "RagioneSociale"
                comAzienda.ComboBox.ValueMember = "GUID"

                bsDoc = New BindingSource()
                bsDoc.DataMember = dsADR.docScheda.TableName
                bsDoc.DataSource = dsADR
                ' The selected company GUID is written straight into the document's GUIDP_Azienda
                ' on every change. The OnPropertyChanged mode does this without waiting for
                ' validation.
                comAzienda.ComboBox.DataBindings.Add("SelectedValue", bsDoc, "GUIDP_Azienda", True, DataSourceUpdateMode.OnPropertyChanged)
                uAzienda.getTxtTrasportatore().DataBindings.Add("Text", bsDoc, "Trasportatore", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty)
                txtLingua.DataBindings.Add("Text", bsDoc, "Lingua", True, DataSourceUpdateMode.OnPropertyChanged, String.Empty)
                uAzienda.Init(bsAziende)
                uAzienda.ReadOnlyTXT = True
                ' Company fields are read-only, but the carrier text box is bound to the document
                ' rather than the company, so it stays editable.
                uAzienda.getTxtTrasportatore().ReadOnly = False
                uDocMain.Init(bsDoc)
                boInit = True
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
                boInit = False
            End Try
        End If

        Return boInit
    End Function
    Public Overloads Function Aggiorna(ByVal boForza As Boolean) As Boolean
        Dim boRet As Boolean = False
        Try
            ' When the Azienda table is still empty, boForza is switched on. It then stays on for
            ' every later table in this call. For example, Aggiorna(False) on a fresh dataset
            ' clears and refills Etichetta, docScheda, ONU and docRicerca, and the final message
            ' reads "ricaricato".
            If Not boForza Then boForza = dsADR.Tables("Azienda").Rows.Count = 0
            Using clA2Adapter As New Datasets.adrfuDataSetTableAdapters.AziendaTableAdapter()
                clA2Adapter.ClearBeforeFill = boForza
                clA2Adapter.Fill(dsADR.Azienda)
            End Using
            ' The sort is applied to the binding source after the fill, so the combo lists
            ' companies alphabetically.
            bsAziende.Sort = " RagioneSociale ASC "
            If Not boForza Then boForza = dsADR.Tables("Etichetta").Rows.Count = 0
            Using clA2Adapter As New Datasets.adrfuDataSetTableAdapters.EtichettaTableAdapter()
                clA2Adapter.ClearBeforeFill = boForza
                clA2Adapter.Fill(dsADR.Etichetta)
            End Using

            Using clA2Adapter As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter()
                clA2Adapter.ClearBeforeFill = boForza
                ' The related ONU and docRicerca rows are loaded only when the fill returns at
                ' least one docScheda row with this GUID.
                If clA2Adapter.FillByGUID(dsADR.docScheda, gGUID) > 0 Then
                    Dim clScheda As Datasets.adrfuDataSet.docSchedaRow
                    clScheda = dsADR.docScheda.FindByGUID(gGUID)
                    If Not clScheda Is Nothing AndAlso Not clScheda.IsIDONUNull Then
                        Dim iIDONU As Integer
                        iIDONU = clScheda.IDONU
                        Using clA4Adapter As New Datasets.adrfuDataSetTableAdapters.ONUTableAdapter
                            clA4Adapter.ClearBeforeFill = boForza
                            clA4Adapter.FillByID(dsADR.ONU, iIDONU)
                        End Using

                        ' The file name is built up in steps. It starts with ONU, CER is prefixed
                        ' only when a research GUID exists, and CI comes first. For example, CI
                        ' "A", CER "12", ONU "1203" gives "A 12-1203". If ONU is null, the
                        ' previous value is kept as the base.
                        If Not clScheda.IsONUNull Then sDefaultFileName = clScheda.ONU
                        If Not clScheda.IsGUIDRicercaNull Then
                            Dim gGUIDRicerca As Guid
                            gGUIDRicerca = clScheda.GUIDRicerca
                            Using clA4Adapter As New Datasets.adrfuDataSetTableAdapters.docRicercaTableAdapter
                                clA4Adapter.ClearBeforeFill = boForza
                                clA4Adapter.FillByGUID(dsADR.docRicerca, gGUIDRicerca)
                            End Using
                            If Not clScheda.IsCERNull Then sDefaultFileName = clScheda.CER & "-" & sDefaultFileName
                        End If
                        If Not clScheda.IsCINull Then sDefaultFileName = clScheda.CI & " " & sDefaultFileName
                    End If
                End If
            End Using
            boRet = True
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            BaseApp.Current.Indicate("bar", ex.ToString)
            ' The error dialog is shown only when Generate reports that an event was raised.
            If BaseApp.Current.EventMan.Generate(11929, ex.Message) Then
                BaseApp.Current.EventMan.Display()
            End If
            boRet = False
        Finally
            ' Runs in Finally so the status bar message is set only after a successful load. A
            ' failure leaves the exception text shown above.
            If boRet Then
                If boForza Then
                    BaseApp.Current.Indicate("bar", BaseApp.GetString("Documento ricaricato correttamente."))
                Else
                    BaseApp.Current.Indicate("bar", BaseApp.GetString("Documento caricato correttamente."))
                End If
            End If
        End Try

        Return boRet
    End Function

    Public Function Salva() As Boolean
        Dim boRet As Boolean = False
        Try
            ' Validate pushes the value of the focused control into its binding, and EndEdit then
            ' commits the current row. Without both, the last typed value could be missed by
            ' Update.
            Me.Validate()

            bsDoc.EndEdit()

            Using clA2Adapter As New Datasets.adrfuDataSetTableAdapters.docSchedaTableAdapter()
                ' Only modified and added rows are sent, so rows deleted in the dataset are not
                ' written by this call.
                clA2Adapter.Update(dsADR.docScheda.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent Or DataViewRowState.Added))
            End Using
            ' Cleared only after Update returns without throwing, so a failed save leaves the form
            ' marked as modified.
            isModi = False
            boRet = True
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            ' The result is the negation of Generate. Callers that get False call EventMan.Display
            ' to show the raised event.
            If sStato = "ONU" Then
                boRet = Not BaseApp.Current.EventMan.Generate(10219, ex.Message)
            Else
                boRet = Not BaseApp.Current.EventMan.Generate(10019, ex.Message)
            End If
        End Try
        Return boRet
    End Function
    Public Function Translate() As Boolean
        Dim boRet As Boolean = False
        Try
            ' Set to Yes before the prompt, but always overwritten by Display in both branches.
            Dim iRisp As Jallavik.Framework.Core.Log.enMsgBoxResult = Jallavik.Framework.Core.Log.enMsgBoxResult.Yes
            bsDoc.EndEdit()
            ' The user confirms the translation first. The rest runs only on a Yes answer.
            If sStato = "ONU" Then
                BaseApp.Current.EventMan.Generate(10222, CI)
                iRisp = BaseApp.Current.EventMan.Display()
            Else
                BaseApp.Current.EventMan.Generate(10022, CI)
                iRisp = BaseApp.Current.EventMan.Display()
            End If
            If iRisp = Jallavik.Framework.Core.Log.enMsgBoxResult.Yes Then
                ' A Bing translator collects every non-null text field through SetWord. The dialog
                ' then fills in the translations, which are read back with GetWord after saving.
                Dim clTrans As Localisation.ITranslator = New Localisation.clTranslatorBing()
                Using clTRU As New Localisation.frmTranslator(clTrans)

                Dim clD As Datasets.adrfuDataSet.docSchedaRow
                clD = uDocMain.CurrentDOC
                'Packing Group	
                If Not clD.IsCERDSNull Then clTrans.SetWord(clD.CERDS)
                'Colore
                If Not clD.IsColoreNull Then clTrans.SetWord(clD.Colore)
                'Lingua
                If Not clD.IsLinguaNull Then clTrans.SetWord(clD.Lingua)
                'Nome Comm
                If Not clD.IsNomeTecnicoNull Then clTrans.SetWord(clD.NomeTecnico)
                'Odore
                If Not clD.IsOdoreNull Then clTrans.SetWord(clD.Odore)
                'Packing Group	
                If Not clD.IsONUDSNull Then clTrans.SetWord(clD.ONUDS)
                'Stato Fisico
                If Not clD.IsStatoFisicoNull Then clTrans.SetWord(clD.StatoFisico)
                'Trasportatore
                If Not clD.IsTrasportatoreNull Then clTrans.SetWord(clD.Trasportatore)

                If Not clD.IsInfoComplementariNull Then clTrans.SetWord(clD.InfoComplementari)
                If Not clD.IsUltInformazioniNull Then clTrans.SetWord(clD.UltInformazioni)

                'Non traduco Packing Group perche' non e' multi-lingua
                clTRU.LocaleIN = clD.Locale
                clTRU.LocaleINEnabled = False
                clTRU.LocaleOUTFilter = " CI <> '" & clTRU.LocaleIN & "' "
                If clTRU.ShowDialog() = DialogResult.OK Then
                    ' The original record is saved first. Only then is the in-memory row reused as
                    ' a new copy.
                    If Salva() Then
                        'Sblocco e cambio chiave primaria
                        clD.SetAdded()
                        ' The form now refers to the copy, so GUIDDoc and later saves target it.
                        gGUID = Guid.NewGuid()
                        clD.GUID = gGUID
                        clD.dtDoc = Now

                        'Packing Group	
                        If Not clD.IsCERDSNull Then clD.CERDS = clTrans.GetWord(clD.CERDS)
                        'Colore
                        If Not clD.IsColoreNull Then clD.Colore = clTrans.GetWord(clD.Colore, 255)
                        'Lingua
                        If Not clD.IsLinguaNull Then clD.Lingua = clTrans.GetWord(clD.Lingua, 50)
                        'Nome Comm
                        If Not clD.IsNomeTecnicoNull Then clD.NomeTecnico = clTrans.GetWord(clD.NomeTecnico, 255)
                        'Odore
                        If Not clD.IsOdoreNull Then clD.Odore = clTrans.GetWord(clD.Odore, 255)
                        'Packing Group	
                        If Not clD.IsONUDSNull Then clD.ONUDS = clTrans.GetWord(clD.ONUDS)
                        'Stato Fisico
                        If Not clD.IsStatoFisicoNull Then clD.StatoFisico = clTrans.GetWord(clD.StatoFisico, 255)
                        'Trasportatore
                        If Not clD.IsTrasportatoreNull Then clD.Trasportatore = clTrans.GetWord(clD.Trasportatore, 255)

                        If Not clD.IsInfoComplementariNull Then clD.InfoComplementari = clTrans.GetWord(clD.InfoComplementari)
                        If Not clD.IsUltInformazioniNull Then clD.UltInformazioni = clTrans.GetWord(clD.UltInformazioni)
                        'Non traduco Packing Group perche' non e' multi-lingua

                        clD.Locale = clTRU.LocaleOUT
                        ' This local sCI hides the field of the same name; Me.sCI below is the
                        ' field.
                        Dim sCI As String
                        sCI = BaseApp.GetString("<senzanome>")
                        If Not clD.IsCINull Then sCI = clD.CI
                        ' The new locale is appended to the name, for example "Scheda" with locale
                        ' "EN" gives "Scheda EN". The column copy is cut to MaxLength - 1
                        ' characters, for example 19 characters for a column of 20. The field
                        ' keeps the full string.
                        sCI = sCI & " " & clD.Locale
                        clD.CI = Mid(sCI, 1, clD.Table.Columns("CI").MaxLength - 1)

                        Me.sCI = sCI
                        ' Mono's bound boxes do not follow values written in code: the editor shows the copy, and its title names it.
                        uDocMain.Aggiorna()
                        ' The copy is flagged as modified so the second save runs and the title
                        ' shows the new name.
                        isModi = True

                        ' The second save inserts the translated copy. Its outcome picks between
                        ' the success event and displaying the pending error.
                        If Salva() Then
                            If sStato = "ONU" Then
                                BaseApp.Current.EventMan.Generate(10223, CI)
                                BaseApp.Current.EventMan.Display()
                            Else
                                BaseApp.Current.EventMan.Generate(10023, CI)
                                BaseApp.Current.EventMan.Display()
                            End If
                        Else
                            BaseApp.Current.EventMan.Display()
                        End If

                    Else
                        BaseApp.Current.EventMan.Display()
                    End If
                End If
                clD = Nothing
                End Using
            End If

            ' Reaching here counts as success even when the user answered No or closed the
            ' translator dialog.
            boRet = True
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            If sStato = "ONU" Then
                boRet = Not BaseApp.Current.EventMan.Generate(10225, CI, ex.Message)
            Else
                boRet = Not BaseApp.Current.EventMan.Generate(10025, CI, ex.Message)
            End If
        End Try
        Return boRet
    End Function
    ''' <summary>
    ''' Rebuilds the hazard label grid from the four Etichetta fields of the current document, and
    ''' sets the marine checkbox from the fourth.
    ''' </summary>
    Private Sub priUPDEtichette()
        Dim clScheda As Datasets.adrfuDataSet.docSchedaRow
        Dim sEtichette As String
        If Not uDocMain.CurrentDOC Is Nothing Then
            clScheda = uDocMain.CurrentDOC
            ' The labels are joined with "&" on both sides, for example "&3&8&". A lookup of "&3&"
            ' therefore matches label 3 but not a code like "3.1".
            sEtichette = "&"
            If Not clScheda.IsEtichetta1Null AndAlso Not String.IsNullOrEmpty(clScheda.Etichetta1.Trim) Then
                sEtichette = sEtichette & clScheda.Etichetta1 & "&"
            End If
            If Not clScheda.IsEtichetta2Null AndAlso Not String.IsNullOrEmpty(clScheda.Etichetta2.Trim) Then
                sEtichette = sEtichette & clScheda.Etichetta2 & "&"
            End If
            If Not clScheda.IsEtichetta3Null AndAlso Not String.IsNullOrEmpty(clScheda.Etichetta3.Trim) Then
                sEtichette = sEtichette & clScheda.Etichetta3 & "&"
            End If

            ' The fourth slot holds either the marine marker "AA", compared trimmed and
            ' case-insensitively, or another label. With "AA" the box is checked and enabled. With
            ' another label it is disabled, so a click cannot overwrite that label. An empty slot
            ' leaves it enabled and unchecked.
            If Not clScheda.IsEtichetta4Null AndAlso Not String.IsNullOrEmpty(clScheda.Etichetta4.Trim) Then
                If clScheda.Etichetta4.Trim().ToUpperInvariant() = "AA" Then
                    Me.cheMarino.Enabled = True
                    Me.cheMarino.Checked = True
                Else
                    Me.cheMarino.Enabled = False
                    Me.cheMarino.Checked = False
                End If
                sEtichette = sEtichette & clScheda.Etichetta4 & "&"
            Else
                Me.cheMarino.Enabled = True
                Me.cheMarino.Checked = False
            End If

            grdEtichetta.Rows.Clear()
            For Each clEtichetta As Datasets.adrfuDataSet.EtichettaRow In dsADR.Etichetta
                If Not clEtichetta.IsCINull Then
                    Dim sTmp As String
                    sTmp = "&" & clEtichetta.CI & "&"
                    ' InStr with CompareMethod.Text matches label codes regardless of case.
                    If InStr(sEtichette, sTmp, CompareMethod.Text) >= 1 Then
                        ' Italian or unset localisation shows the DS text; any other language
                        ' shows Description.
                        If String.IsNullOrEmpty(BaseApp.Localisation) Or BaseApp.Localisation = "it" Then
                            grdEtichetta.Rows.Add(clEtichetta.CI, clEtichetta.ImmaginePRW, clEtichetta.DS)
                        Else
                            grdEtichetta.Rows.Add(clEtichetta.CI, clEtichetta.ImmaginePRW, clEtichetta.Description)
                        End If
                    End If
                End If
            Next
            clScheda = Nothing
        End If
    End Sub

    Private Sub priupdlogo()
        ' Reloads the fraBLOB table before each report, so logos changed through the logo dialog
        ' reach the printout.
        Using clA2Adapter As New Datasets.adrfuDataSetTableAdapters.fraBLOBTableAdapter()
            clA2Adapter.Fill(Me.dsADR.fraBLOB)
        End Using
    End Sub

    Private Sub frmEditScheda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' AndAlso keeps uDocMain from loading when this form's fill has failed; the setup
            ' below then does not run.
            If Aggiorna(True) AndAlso uDocMain.Aggiorna() Then
                Dim clScheda As Datasets.adrfuDataSet.docSchedaRow
                clScheda = uDocMain.CurrentDOC
                If Not clScheda.IsCINull Then
                    sCI = clScheda.CI
                Else
                    sCI = String.Empty
                End If
                'LOCALE
                If clScheda.IsLocaleNull Then
                    ' A record without locale takes the application's localisation in upper case,
                    ' the form Translate later uses as LocaleIN.
                    clScheda.Locale = BaseApp.Localisation.ToUpperInvariant
                End If
                priUPDEtichette()
                'MODALITA DI TRASPORTO
                Dim iMod As Integer
                If Not clScheda.IsModTrasportoNull Then
                    iMod = clScheda.ModTrasporto
                Else
                    ' A null transport mode is stored internally as 255, meaning "not specified".
                    iMod = 255
                End If

                ' Grid row 0 is "not specified" and rows 1 to 5 stand for ModTrasporto 0 to 4.
                ' This is the same offset grdTrasporto_CellClick reverses with i - 1. The matching
                ' row gets the "Selected" marker in its first cell.
                Select Case iMod
                    Case 255
                        grdTrasporto.Rows.Add("Selected", Nothing, BaseApp.GetString("Non specificata"))
                    Case Else
                        grdTrasporto.Rows.Add(String.Empty, Nothing, BaseApp.GetString("Non specificata"))
                End Select
                grdTrasporto.Rows.Add(If(iMod = 0, "Selected", String.Empty), 1, BaseApp.GetString("Colli"))
                grdTrasporto.Rows.Add(If(iMod = 1, "Selected", String.Empty), 2, BaseApp.GetString("Cisterna"))
                grdTrasporto.Rows.Add(If(iMod = 2, "Selected", String.Empty), 2, BaseApp.GetString("Alla rinfusa"))
                grdTrasporto.Rows.Add(If(iMod = 3, "Selected", String.Empty), 2, BaseApp.GetString("Container (vedi ADR 5.3.2.1.4)"))
                grdTrasporto.Rows.Add(If(iMod = 4, "Selected", String.Empty), 1, BaseApp.GetString("Container (vedi ADR 5.3.2.1.4)"))


                ' "CE$" and "ON$" are rewritten to "CER" and "ONU". That changes the row and
                ' leaves isModi at its initial True, so closing asks to save. Any other state
                ' marks the form as unmodified.
                Select Case If(clScheda.IsStatoNull, String.Empty, clScheda.Stato)
                    Case "CE$" 'schede CE solo se provenienti da ONU
                        clScheda.Stato = "CER"
                    Case "ON$"
                        clScheda.Stato = "ONU"
                    Case Else
                        Me.isModi = False
                End Select
                If Not clScheda.IsStatoNull Then sStato = clScheda.Stato

                ' Adds the document to the recent list once. Rows.Find depends on the "Recenti"
                ' table having its primary key on the GUID.
                If BaseApp.Current.LocaleDataSet.Tables.Contains("Recenti") Then
                    With BaseApp.Current.LocaleDataSet.Tables("Recenti")
                        If .Rows.Find(Me.GUIDDoc) Is Nothing Then
                            Dim clRecent As DataRow = .NewRow()

                            clRecent.Item("GUID") = clScheda.GUID
                            clRecent.Item("Tipo") = If(clScheda.IsStatoNull, CObj(DBNull.Value), CObj(clScheda.Stato))
                            If Not clScheda.IsCINull Then
                                clRecent.Item("CI") = clScheda.CI
                            Else
                                clRecent.Item("CI") = BaseApp.GetString("<senzanome>")
                            End If
                            clRecent.Item("dtLastModified") = Now
                            clRecent.Item("Interval") = iLastTick
                            .Rows.Add(clRecent)
                        End If
                    End With
                End If
                clScheda = Nothing
            End If
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            If BaseApp.Current.EventMan.Generate(11929, ex.Message) Then
                BaseApp.Current.EventMan.Display()
            End If
        End Try
    End Sub
    Private Sub frmEditScheda_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a modified document prompts. Cancel keeps the window open, No closes without
        ' saving, and any other answer saves. A failed save shows its event, but the close goes
        ' ahead.
        If isModi Then
            Dim iRisp As Jallavik.Framework.Core.Log.enMsgBoxResult = Jallavik.Framework.Core.Log.enMsgBoxResult.Yes
            If sStato = "ONU" Then
                BaseApp.Current.EventMan.Generate(10210, CI)
            Else
                BaseApp.Current.EventMan.Generate(10010, CI)
            End If
            iRisp = BaseApp.Current.EventMan.Display()
            Select Case iRisp
                Case Jallavik.Framework.Core.Log.enMsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
                Case Jallavik.Framework.Core.Log.enMsgBoxResult.No
                    e.Cancel = False
                Case Else
                    If Not Salva() Then
                        BaseApp.Current.EventMan.Display()
                    End If
            End Select
        End If
    End Sub

    Private Sub uDocMain_eChange() Handles uDocMain.eChange
        ' The child editor's flag is copied, so edits inside uDocMain reach the title and the save
        ' buttons.
        isModi = uDocMain.isModi
    End Sub

    Private Sub uDocMain_eShowClass(ByVal gGUIDRicerca As System.Guid) Handles uDocMain.eShowClass
        Dim MDI As Jallavik.ADR.mdiMain
        ' The cast assumes the MDI parent is an mdiMain, which opens the linked research document.
        MDI = CType(Me.MdiParent, Jallavik.ADR.mdiMain)
        MDI.OpenRicerca(gGUIDRicerca)
    End Sub

    Private Sub uDocMain_eStopEdit() Handles uDocMain.eStopEdit
        ' The menu item and the toolbar button are unchecked together, and the editor is returned
        ' to read-only.
        tbrEdit.Checked = False
        mnuEditScheda.Checked = False
        uDocMain.ReadOnlyTXT = True
    End Sub

    ''' <summary>
    ''' The result and the chosen logo GUID are passed back ByRef to the uAzienda control that
    ''' raised the event.
    ''' </summary>
    Private Sub uAzienda_eChangeLogo(ByRef iRisp As System.Windows.Forms.DialogResult, ByRef gGUIDNewLogo As Guid) Handles uAzienda.eChangeLogo
        Using clf As New frmProLogo(dsADR)
            clf.SelectedGUID = gGUIDNewLogo
            clf.RagioneSociale = uAzienda.RagioneSociale
            iRisp = clf.ShowDialog(Me)
            gGUIDNewLogo = clf.SelectedGUID
        End Using
    End Sub
    Private Sub T1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles T1.Selecting
        ' Tab 1 and tab 3 only signal the framework and show the preview. Tab 2 also hands the
        ' document's ONU and Kemler codes to the colour panel, using empty strings for nulls.
        If (e.Action = TabControlAction.Selecting) Then
            Select Case e.TabPageIndex
                Case 1
                    BaseApp.Current.Indicate("RTF_frmEditScheda_P2_Selected")
                Case 2
                    BaseApp.Current.Indicate("RTF_frmEditScheda_P3_Selected")
                    Me.grdEtichetta.Refresh()
                    Me.colPannello.ONU = If(Me.uDocMain.CurrentDOC.IsONUNull, String.Empty, Me.uDocMain.CurrentDOC.ONU)
                    Me.colPannello.Kemler = If(Me.uDocMain.CurrentDOC.IsKemlerNull, String.Empty, Me.uDocMain.CurrentDOC.Kemler)
                Case 3
                    If Not boInitPreview Then
                        BaseApp.Current.Indicate("RTF_frmEditScheda_BeforePreview")
                    End If
                    PrintPreview()
                    BaseApp.Current.Indicate("RTF_frmEditScheda_AfterPreview")
            End Select
            ' Editing is allowed only on the first tab.
            Me.tbrEdit.Enabled = e.TabPageIndex = 0
            ' Not applies to the comparison first, so translation stays available unless the
            ' preview tab is selected and a preview already exists. For example, tab 3 with
            ' boInitPreview True disables it.
            Me.tbrLocale.Enabled = Not e.TabPageIndex = 3 Or Not Me.boInitPreview
            Me.mnuEditScheda.Enabled = e.TabPageIndex = 0 Or Not Me.boInitPreview
            Me.mnuEditLocale.Enabled = Me.tbrLocale.Enabled
        End If
    End Sub

    Private Sub cheMarino_CheckedChanged(sender As Object, e As EventArgs) Handles cheMarino.CheckedChanged
        ' The marine image appears only while the box is checked. Clicking it opens the label
        ' preview.
        picMarino.Visible = cheMarino.Checked
    End Sub

    Private Sub picMarino_Click(sender As Object, e As EventArgs) Handles picMarino.Click
        PrintPreviewETI()
    End Sub

    Private Sub cheMarino_Click(sender As Object, e As EventArgs) Handles cheMarino.Click
        Try
            BaseApp.Current.Indicate("RTF_frmEditScheda_P3_cheMarino")
            If Not uDocMain.CurrentDOC Is Nothing Then
                ' The click writes the marker into the document before the grid is rebuilt.
                ' priUPDEtichette then sets the checkbox state again from the stored value.
                If cheMarino.Checked Then
                    uDocMain.CurrentDOC.Etichetta4 = "AA"
                Else
                    uDocMain.CurrentDOC.SetEtichetta4Null()
                End If
            End If
            isModi = True
            priUPDEtichette()
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub
    Private Sub grdEtichetta_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEtichetta.CellContentDoubleClick
        PrintPreviewETI()
    End Sub
    Private Sub grdTrasporto_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTrasporto.CellClick
        ' Only a click in the marker column changes the mode. The first later row with a non-empty
        ' marker wins and is stored as its index minus one: row 3 ("Alla rinfusa") stores 2. With
        ' no marked row from 1 onward, 255 is stored.
        If e.ColumnIndex = 0 Then
            Dim iRisp As Integer = 255
            For i As Integer = 1 To grdTrasporto.Rows.Count - 1
                If Not String.IsNullOrEmpty(grdTrasporto.Rows(i).Cells(0).Value.ToString()) Then
                    iRisp = i - 1
                    Exit For
                End If
            Next
            Me.uDocMain.CurrentDOC.ModTrasporto = CByte(iRisp)
            Me.isModi = True
        End If
    End Sub
    Private Sub grdTrasporto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTrasporto.GotFocus
        BaseApp.Current.Indicate("RTF_frmEditScheda_P3_Selected")
    End Sub

    Private Sub comAzienda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comAzienda.Click
        ' Any click on the company combo marks the document modified, even without a change of
        ' selection.
        isModi = True
    End Sub
    Private Sub comAzienda_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comAzienda.SelectedIndexChanged
        ' The company details panel is hidden while no company is selected (index -1).
        uAzienda.Visible = Not comAzienda.SelectedIndex = -1
    End Sub
    Private Sub tbrNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrNew.Click
        ' The new row gets a GUID at once because the combo's ValueMember is GUID, and the
        ' position moves to it so the details panel shows the empty row.
        Dim drvNew As DataRowView = CType(bsAziende.AddNew(), DataRowView)
        drvNew("GUID") = Guid.NewGuid
        bsAziende.Position = bsAziende.IndexOf(drvNew)
        uAzienda.ReadOnlyTXT = False
    End Sub
    Private Sub tbrSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrSave.Click
        ' Commits the pending company edit before Update writes the Azienda table's changes.
        bsAziende.EndEdit()
        Using clAdp As New Datasets.adrfuDataSetTableAdapters.AziendaTableAdapter()
            clAdp.Update(dsADR.Azienda)
        End Using
    End Sub
    Private Sub tbrDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrDel.Click
        ' Discards uncommitted edits of the current company row.
        bsAziende.CancelEdit()
    End Sub
    Private Sub tbrSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrSaveDoc.Click, mnuFileSave.Click
        ' Salva leaves its event raised on failure; here it is shown to the user.
        If Not Salva() Then
            BaseApp.Current.EventMan.Display()
        End If
    End Sub
    Private Sub tbrEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrEdit.Click
        ' The toolbar button and the menu item mirror each other, and both set the editor's
        ' read-only state.
        mnuEditScheda.Checked = tbrEdit.Checked
        uDocMain.ReadOnlyTXT = Not tbrEdit.Checked
    End Sub
    Private Sub mnuEditScheda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditScheda.Click
        tbrEdit.Checked = mnuEditScheda.Checked
        uDocMain.ReadOnlyTXT = Not tbrEdit.Checked
    End Sub

    Private Sub tbrLocale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditLocale.Click, tbrLocale.Click
        ' A False result from Translate means an event was raised but not yet shown.
        If Not Translate() Then
            BaseApp.Current.EventMan.Display()
        End If
    End Sub

#Region "Stampa & Compagnia"
    Private Sub tbrPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPrint.Click, mnuFilePrint.Click
        PrintMe()
    End Sub
    Private Sub tbrPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPreview.Click, mnuFilePreview.Click
        ' Switching to tab 3 also raises T1_Selecting, which already runs PrintPreview, so the
        ' preview runs twice here.
        T1.SelectedIndex = 3
        PrintPreview()
    End Sub
    Private Sub tbrPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrPDF.Click, mnuFilePDF.Click
        ExportMe()
    End Sub
    Public Overridable Function PrintPreview() As Boolean
        Dim boRet As Boolean = False

        Try
            ' The language defaults to "it" when the application has no localisation.
            If rptManager Is Nothing Then rptManager = New Reports.clReportMan("DOC",
                                       If(String.IsNullOrEmpty(BaseApp.Localisation),
                                       "it", BaseApp.Localisation))
            If Not boInitPreview Then
                Dim sRPTName As String
                ' The report is chosen only once. An empty name sends the user back to the first
                ' tab and returns True.
                sRPTName = rptManager.ChooseReport(Me)
                If Not String.IsNullOrEmpty(sRPTName) Then
                    priupdlogo()

                    rptManager.NomeClasse = sRPTName
                    rptManager.DataSetSource = dsADR
                    rptManager.DefaultFileName = Me.sDefaultFileName
                    rptManager.ReportParameter("LocalReportDataSource") = BaseApp(Of ADRApp).Current.LocalReportDataSource
                    uPrw = CType(rptManager.PrintPreviewControl(P4), Reports.ucPreview)
                    ' The preview counts as initialised only if the manager returned a control
                    ' hosted in P4.
                    boInitPreview = Not uPrw Is Nothing
                    boRet = boInitPreview
                Else
                    T1.SelectedIndex = 0
                    boRet = True
                End If
            Else
                ' Later visits reuse the existing control and only reload logos before refreshing.
                priupdlogo()
                uPrw.RefreshReport()
                boRet = True
            End If
        Catch ex As Exception
            boRet = False
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
        ' Any failure, including a missing control, returns to the first tab so an empty preview
        ' page is never left on screen.
        If Not boRet Then
            T1.SelectedIndex = 0
        End If
        Return boRet
    End Function

    Public Overridable Function PrintPreviewETI() As Boolean
        Dim boRet As Boolean = False
        ' This always builds a fresh "ETI" manager and clears the shared field at the end.
        ' Document reports after this create a new "DOC" manager.
        rptManager = New Reports.clReportMan("ETI",
                                           If(String.IsNullOrEmpty(BaseApp.Localisation),
                                           "it", BaseApp.Localisation))
        Dim sRPTName As String
        sRPTName = rptManager.ChooseReport(Me)
        If Not String.IsNullOrEmpty(sRPTName) Then
            Try
                ' The same "&"-delimited label list as priUPDEtichette, but here the fourth slot
                ' is included whatever it holds.
                Dim sEtichette As String = "&"
                Dim clD As Datasets.adrfuDataSet.docSchedaRow

                clD = uDocMain.CurrentDOC
                sEtichette = "&"
                If Not clD.IsEtichetta1Null AndAlso Not String.IsNullOrEmpty(clD.Etichetta1.Trim) Then
                    sEtichette = sEtichette & clD.Etichetta1 & "&"
                End If
                If Not clD.IsEtichetta2Null AndAlso Not String.IsNullOrEmpty(clD.Etichetta2.Trim) Then
                    sEtichette = sEtichette & clD.Etichetta2 & "&"
                End If
                If Not clD.IsEtichetta3Null AndAlso Not String.IsNullOrEmpty(clD.Etichetta3.Trim) Then
                    sEtichette = sEtichette & clD.Etichetta3 & "&"
                End If
                If Not clD.IsEtichetta4Null AndAlso Not String.IsNullOrEmpty(clD.Etichetta4.Trim) Then
                    sEtichette = sEtichette & clD.Etichetta4 & "&"
                End If

                clD = Nothing

                ' With no labels, nothing is previewed and the result stays False.
                If Not sEtichette = "&" Then
                    ' A separate, short-lived dataset holds only the selected labels.
                    ' FillByListaCI receives the delimited list, and the dataset is disposed after
                    ' the preview.
                    Using clDS As New Datasets.adrfuDataSet
                        Using clA4Adapter As New Datasets.adrfuDataSetTableAdapters.EtichettaTableAdapter()
                            clA4Adapter.FillByListaCI(clDS.Etichetta, sEtichette)
                        End Using
                        rptManager.NomeClasse = sRPTName
                        rptManager.DataSetSource = clDS
                        boRet = rptManager.PrintPreview(Me)
                    End Using
                End If
            Catch ex As Exception
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try
        Else
            ' An empty report choice is treated as success.
            boRet = True
        End If
        rptManager = Nothing


        Return boRet
    End Function

    Public Overridable Function PrintMe() As Boolean
        Dim boRet As Boolean = False

        If rptManager Is Nothing Then rptManager = New Reports.clReportMan("DOC",
                                    If(String.IsNullOrEmpty(BaseApp.Localisation),
                                    "it", BaseApp.Localisation))
        Dim sRPTName As String
        ' The user picks a report each time; an empty name returns True without printing.
        sRPTName = rptManager.ChooseReport(Me)
        If Not String.IsNullOrEmpty(sRPTName) Then
            priupdlogo()
            rptManager.NomeClasse = sRPTName
            rptManager.DataSetSource = dsADR
            rptManager.ReportParameter("LocalReportDataSource") = BaseApp(Of ADRApp).Current.LocalReportDataSource
            boRet = rptManager.PrintReport()
        Else
            boRet = True
        End If
        Return boRet
    End Function

    ''' <summary>
    ''' Unlike PrintMe, this passes the suggested default file name to the export.
    ''' </summary>
    Public Overridable Function ExportMe() As Boolean
        Dim boRet As Boolean = False

        If rptManager Is Nothing Then rptManager = New Reports.clReportMan("DOC",
                                    If(String.IsNullOrEmpty(BaseApp.Localisation),
                                    "it", BaseApp.Localisation))
        Dim sRPTName As String
        sRPTName = rptManager.ChooseReport(Me)
        ' An empty report choice returns True without exporting.
        If Not String.IsNullOrEmpty(sRPTName) Then
            priupdlogo()
            rptManager.NomeClasse = sRPTName
            rptManager.DataSetSource = dsADR
            rptManager.DefaultFileName = Me.sDefaultFileName
            rptManager.ReportParameter("LocalReportDataSource") = BaseApp(Of ADRApp).Current.LocalReportDataSource
            boRet = rptManager.ExportReport(Me)
        Else
            boRet = True
        End If
        Return boRet
    End Function

#End Region

    Public Sub New()

        'Chiamata obbligatoria da Progettazione Windows Form.
        InitializeComponent()
        T1.BringToFront() ' under Mono the window shows its own bars (no merge): the content goes below them
        Jallavik.Framework.App.BaseApp.FixDefaultFont(Me.Controls)

        ' The tick count is recorded before the dataset and the bindings are created.
        iLastTick = Environment.TickCount
        ' The dataset must exist before Init, which binds to its tables.
        dsADR = New Datasets.adrfuDataSet
        Me.Init()
    End Sub


End Class
