' Edits one docRicerca record, chosen by GUIDDoc, in a form that also lets the user pick, add and
' save the Azienda rows it refers to, and that prints, previews or exports it through a report
' manager. The constructor creates the dataset and calls Init, which wires the binding sources and
' the binder. The Load handler then calls Aggiorna to fill the tables and hand the row to the
' ucClassAva control. Binder changes set isModi, which drives the save buttons and the title.
' Salva and the closing prompt write the document back. The three report methods share one lazily
' created report manager.
Imports Jallavik.Framework
Imports System.Text
Imports Jallavik.Framework.Core
Imports Jallavik.ADR.Datasets
Imports System.Drawing.Printing
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Core.Log
Imports Jallavik.Framework.Data
Imports Jallavik.Framework.UI.Reports
Imports Jallavik.ADR.App
Imports Jallavik.ADR.Reports
Imports Jallavik.ADR.UI

Public Class frmEditRicerca

#Region " Fields "

    ''' <summary>
    ''' Created on first use by PrintPreview, PrintMe or ExportMe with report group "CLA" and the
    ''' current localisation, falling back to "it" when none is set, then reused by all three.
    ''' </summary>
    Protected rptManager As absReportMan

    ''' <summary>
    ''' Assigned in the constructor before Init runs, because Init reads its table names and every
    ''' fill and update works on this one instance.
    ''' </summary>
    Private dsADR As adrfuDataSet = Nothing
    Private bsDoc As BindingSource
    Private bsAziende As BindingSource = Nothing
    Private binder As clVerySimpleBinder


    Private WithEvents uClassAva As Jallavik.ADR.UI.ucClassAva
    Private uPrw As Jallavik.ADR.Reports.ucPreview
    ''' <summary>
    ''' Becomes True once PrintPreview has built a preview control, so later calls only reload the
    ''' logo table and refresh instead of asking for a report again.
    ''' </summary>
    Private boInitPreview As Boolean = False
    ''' <summary>
    ''' Filled by Aggiorna from the trimmed CI, or a localised placeholder when CI is null, and
    ''' passed to the report manager as the default file name.
    ''' </summary>
    Dim sDefaultFileName As String = String.Empty
    ''' <summary>
    ''' Set to Environment.TickCount in the constructor and stored as "Interval" in the row that
    ''' Aggiorna adds to the "Recenti" table.
    ''' </summary>
    Dim iLastTick As Integer = 0

#End Region

#Region " Properties "
    ''' <summary>
    ''' Aggiorna loads the document by this GUID, so it has to be set before the form loads or
    ''' nothing is filled.
    ''' </summary>
    Dim gGUID As Guid = Guid.Empty
    Public Property GUIDDoc() As Guid
        Get
            Return gGUID
        End Get
        Set(ByVal gValue As Guid)
            gGUID = gValue
        End Set
    End Property

    Dim sCI As String = String.Empty
    Public ReadOnly Property CI() As String
        Get
            Return sCI
        End Get
    End Property

    ''' <summary>
    ''' Starts True so that the first assignment of False, made in the Load handler, passes the
    ''' change check and really disables saving and sets the title.
    ''' </summary>
    Dim boIsModi As Boolean = True
    Public Property isModi() As Boolean
        Get
            Return boIsModi
        End Get
        Private Set(ByVal boValue As Boolean)

            ' Acts only on a real change, so repeated binder events while the form is already
            ' modified do not rebuild the title each time.
            If (boValue <> boIsModi) Then
                boIsModi = boValue
                Me.tbrSaveDoc.Enabled = boIsModi
                Me.mnuFileSave.Enabled = boIsModi

                ' Writes the placeholder into sCI itself, so from now on CI returns the localised
                ' "<senzanome>" text rather than an empty string.
                If (String.IsNullOrEmpty(CI)) Then sCI = BaseApp.GetString("<senzanome>")

                If (boIsModi) Then
                    Me.Text = BaseApp.GetString("Classificazione") & " " & CI & " " & BaseApp.GetString("(modificata)")
                Else
                    Me.Text = BaseApp.GetString("Classificazione") & " " & CI
                End If
            End If

        End Set
    End Property

#End Region

    Dim boInit As Boolean = False
    Public Function Init() As Boolean
        ' Guarded so a second call does nothing and only returns the earlier result, which is
        ' False if the first attempt threw.
        If Not boInit Then
            Try

                ' The Azienda binding source has to exist before the combo uses it as its data
                ' source and before uAzienda.Init receives it.
                Me.bsAziende = New BindingSource
                Me.bsAziende.DataMember = dsADR.Azienda.TableName
                Me.bsAziende.DataSource = dsADR

                Me.comAzienda.ComboBox.BindingContext = Me.BindingContext
                Me.comAzienda.ComboBox.DataSource = Me.bsAziende
                Me.comAzienda.ComboBox.DisplayMember = "RagioneSociale"
                Me.comAzienda.ComboBox.ValueMember = "GUID"

                Me.bsDoc = New BindingSource
                Me.bsDoc.DataMember = dsADR.docRicerca.TableName
                Me.bsDoc.DataSource = dsADR
                ' Ties the combo's SelectedValue to the document's GUIDP_Azienda column.
                ' OnPropertyChanged writes each new selection into the row at once instead of
                ' waiting for validation.
                Dim bnAzienda As Binding = Me.comAzienda.ComboBox.DataBindings.Add("SelectedValue", Me.bsDoc, "GUIDP_Azienda", True, DataSourceUpdateMode.OnPropertyChanged)

                Me.binder = New clVerySimpleBinder(Me, Me.bsDoc)
                ' The binder gets the same Binding object, so a selection change reaches it and
                ' raises eChangedFieldValue, which marks the form as modified.
                Me.binder.AssignField(Me.comAzienda.ComboBox, "GUIDP_Azienda", bnAzienda)

                Me.uAzienda.Init(Me.bsAziende)
                Me.uAzienda.ReadOnlyTXT = True

                Me.uInfo.BoxDisclaimer = True
                ' The classification control is created hidden and docked into panAva. The Load
                ' handler shows it only after Aggiorna has succeeded.
                If uClassAva Is Nothing Then
                    uClassAva = New ucClassAva
                    uClassAva.Visible = False
                    panAva.Controls.Add(uClassAva)
                    uClassAva.Dock = DockStyle.Fill
                End If

                AddHandler Me.binder.eChangedFieldValue, AddressOf Me.binder_eChangedFieldValue

                Me.boInit = True

            Catch ex As Exception
                Me.boInit = False
                BaseApp.Current.GlobalLogger.Append(ex)
            End Try


        End If

        Return Me.boInit
    End Function

    Public Function Aggiorna(ByVal boForza As Boolean) As Boolean
        Aggiorna = False


        Try

            ' Once boForza becomes True it stays True for every later fill in this call. For
            ' example, with boForza False, Azienda holding rows and Etichetta empty, the
            ' Etichetta, docRicerca, ONU and CER fills all clear their tables first.
            If Not boForza Then boForza = (dsADR.Tables("Azienda").Rows.Count = 0)

            Using taza As New adrfuDataSetTableAdapters.AziendaTableAdapter
                taza.ClearBeforeFill = boForza
                taza.Fill(dsADR.Azienda)
            End Using

            ' Sorting is applied after the fill, so the combo lists Azienda rows alphabetically by
            ' RagioneSociale.
            Me.bsAziende.Sort = " RagioneSociale ASC "

            If Not boForza Then boForza = (dsADR.Tables("Etichetta").Rows.Count = 0)


            Using taza As New adrfuDataSetTableAdapters.EtichettaTableAdapter
                taza.ClearBeforeFill = boForza
                taza.Fill(dsADR.Etichetta)
            End Using

            Using da As New adrfuDataSetTableAdapters.docRicercaTableAdapter
                da.ClearBeforeFill = boForza
                ' FillByGUID returns the number of rows loaded. With zero rows the dependent
                ' tables, the file name and the control setup are all skipped, but the method
                ' still returns True.
                If da.FillByGUID(dsADR.docRicerca, gGUID) > 0 Then
                    Dim r As adrfuDataSet.docRicercaRow = dsADR.docRicerca.FindByGUID(gGUID)

                    If Not r Is Nothing Then


                        ' Only the single ONU and CER rows the document points to are loaded, by
                        ' id, and only when the column is not null.
                        If Not r.IsIDONUNull Then
                            Dim iID As Integer = r.IDONU
                            Using onuta As New adrfuDataSetTableAdapters.ONUTableAdapter
                                onuta.ClearBeforeFill = boForza
                                onuta.FillByID(dsADR.ONU, iID)
                            End Using
                        End If

                        If Not r.IsIDCERNull Then
                            Dim iID As Integer = r.IDCER
                            Using ceta As New adrfuDataSetTableAdapters.CERTableAdapter
                                ceta.ClearBeforeFill = boForza
                                ceta.FillByID(dsADR.CER, iID)
                            End Using
                        End If

                        If Not r.IsCINull Then
                            sDefaultFileName = r.CI.Trim
                            sCI = sDefaultFileName
                        Else
                            sDefaultFileName = BaseApp.GetString("Ricerca senzanome")
                            sCI = String.Empty
                        End If

                        ' Passes the loaded row to the classification control, which shows it and
                        ' raises the summary and Divieto events handled below.
                        uClassAva.Init(r)

                        ' Adds the document to the locale "Recenti" table once. Rows.Find depends
                        ' on that table having a primary key, and an existing entry for the same
                        ' GUID is left unchanged.
                        If BaseApp.Current.LocaleDataSet.Tables.Contains("Recenti") Then
                            Dim dt As DataTable = BaseApp.Current.LocaleDataSet.Tables("Recenti")

                            If dt.Rows.Find(Me.GUIDDoc) Is Nothing Then
                                Dim rec As DataRow = dt.NewRow

                                rec("GUID") = r.GUID
                                rec("Tipo") = r.Stato

                                If Not r.IsCINull Then
                                    rec("CI") = r.CI
                                Else
                                    rec("CI") = BaseApp.GetString("<senzanome>")
                                End If

                                rec("dtLastModified") = Now
                                rec("Interval") = iLastTick

                                dt.Rows.Add(rec)
                            End If

                        End If

                    End If

                End If

            End Using


            Aggiorna = True

        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            If BaseApp.Current.EventMan.Generate(10129, ex.Message) Then BaseApp.Current.EventMan.Display()
        End Try

    End Function

    Public Function Salva() As Boolean
        Salva = False

        Try

            ' Validation runs before EndEdit so that pending control values reach the bound row
            ' before the adapter writes it.
            Me.Validate()
            Me.Validate()

            Me.bsDoc.EndEdit()

            Using da As New adrfuDataSetTableAdapters.docRicercaTableAdapter
                ' Writes the inserted, changed and deleted rows of docRicerca back through the
                ' table adapter.
                da.Update(dsADR.docRicerca)
            End Using

            Me.isModi = False
            Salva = True
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            ' On failure the event manager's Generate result decides the return value. Callers
            ' such as the save button and the closing handler call Display when False comes back.
            Salva = Not BaseApp.Current.EventMan.Generate(10119, ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Reloads the fraBLOB table before each report so that the report sees a logo just chosen
    ''' through frmProLogo.
    ''' </summary>
    Private Sub priupdlogo()
        Using dalogo As New adrfuDataSetTableAdapters.fraBLOBTableAdapter
            dalogo.Fill(dsADR.fraBLOB)
        End Using

    End Sub

#Region " Windows Events "

    Private Sub frmEditRicerca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
			Me.uClassAva.ReadOnlyTXT = True
            ' Aggiorna is forced here, so every table is cleared and refilled on load. Only on
            ' success is the control shown, the summary built and the modified flag reset.
            If (Me.Aggiorna(True)) Then

                uClassAva.Visible = True

                uClassAva_eAggiornaRiepilogo()
                Me.isModi = False
            End If
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            If BaseApp.Current.EventMan.Generate(10129, ex.Message) Then BaseApp.Current.EventMan.Display()
        End Try

    End Sub

    Private Sub frmEditRicerca_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If (Me.isModi) Then
            Dim enRisp As enMsgBoxResult = enMsgBoxResult.Yes

            BaseApp.Current.EventMan.Generate(10110, Me.CI)

            enRisp = BaseApp.Current.EventMan.Display

            ' Cancel keeps the form open and No closes without saving. Any other answer saves, and
            ' if that save fails the message is shown and the form stays open.
            Select Case (enRisp)
                Case Is = enMsgBoxResult.Cancel
                    e.Cancel = True
                Case Is = enMsgBoxResult.No
                    e.Cancel = False
                Case Else
                    Dim ok As Boolean = Me.Salva
                    If Not ok Then
                        BaseApp.Current.EventMan.Display()
                        e.Cancel = True
                    End If

            End Select

        End If
    End Sub
#End Region

#Region " Toolbar Azienda Windows Events "
    Private Sub tbrNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrNew.Click
        ' Adds a new Azienda row with a fresh GUID, moves the binding source to it and unlocks the
        ' uAzienda text fields for editing.
        Dim drvNew As DataRowView = CType(Me.bsAziende.AddNew(), DataRowView)
        drvNew("GUID") = Guid.NewGuid
        Me.bsAziende.Position = Me.bsAziende.IndexOf(drvNew)
        Me.uAzienda.ReadOnlyTXT = False
    End Sub
    Private Sub tbrSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrSave.Click
        ' Ends the pending edit first so the row being typed is committed before the adapter sends
        ' the Azienda changes to the database.
        Me.bsAziende.EndEdit()

        Using da As New adrfuDataSetTableAdapters.AziendaTableAdapter
            da.Update(dsADR.Azienda)
        End Using

    End Sub
    Private Sub tbrDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrDel.Click
        Me.bsAziende.CancelEdit()
    End Sub

    Private Sub tbrSaveDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tbrSaveDoc.Click
        If Not Salva() Then BaseApp.Current.EventMan.Display()
    End Sub


#End Region

#Region " Menu & Toolbar Handles "
    Private Sub tbrPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tbrPrint.Click
        Me.PrintMe()
    End Sub
	Private Sub tbrPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tbrPreview.Click
		Me.T1.SelectedIndex = 3
		Me.PrintPreview()
    End Sub

    Private Sub tbrPDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePDF.Click, tbrPDF.Click
        Me.ExportMe()
    End Sub


    Private Sub tbrDocInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbrDocInfo.Click
        ' The Checked state of the toolbar button shows or hides the info panel. Updates to uInfo
        ' are suspended while it is hidden.
        Me.conMain.Panel2Collapsed = Not Me.tbrDocInfo.Checked
        uInfo.SuspendUpdate = Me.conMain.Panel2Collapsed
    End Sub


#End Region

    ''' <summary>
    ''' Both parameters are ByRef, so the dialog result and the chosen logo GUID go back to the
    ''' uAzienda control that raised the event.
    ''' </summary>
    Private Sub uAzienda_eChangeLogo(ByRef iRisp As System.Windows.Forms.DialogResult, ByRef gGUIDNewLogo As System.Guid) Handles uAzienda.eChangeLogo
        Using frmSLogo As New frmProLogo(dsADR)
            frmSLogo.SelectedGUID = gGUIDNewLogo
            frmSLogo.RagioneSociale = Me.uAzienda.RagioneSociale

            iRisp = frmSLogo.ShowDialog(Me)

            gGUIDNewLogo = frmSLogo.SelectedGUID
        End Using

    End Sub

    Private Sub T1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles T1.Selecting
        ' Tab index 3 is the preview page, so selecting it builds or refreshes the preview through
        ' PrintPreview.
        If (e.Action = TabControlAction.Selecting) Then
            If (e.TabPageIndex = 3) Then
                Me.PrintPreview()
            End If
        End If

    End Sub

    Private Sub comAzienda_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comAzienda.SelectedIndexChanged
        ' The Azienda detail control is shown only while the combo has a selection, that is when
        ' SelectedIndex is not -1.
        Me.uAzienda.Visible = Not (Me.comAzienda.SelectedIndex = -1)
    End Sub

    Private Sub binder_eChangedFieldValue(ByVal sender As Object, ByVal e As Framework.Data.FieldValueEventArgs)
        Me.isModi = True

    End Sub


#Region " Events "

    Private Sub uClassAva_eAggiornaDivieto(ByVal sDivieto As String) Handles uClassAva.eAggiornaDivieto
        uInfo.Divieto = sDivieto
    End Sub

    Private Sub uClassAva_eAggiornaRiepilogo() Handles uClassAva.eAggiornaRiepilogo
        With uInfo
            ' Updates are suspended while every field is copied. Setting SuspendUpdate back to the
            ' panel's collapsed state at the end resumes updates only when the info panel is
            ' visible.
            .SuspendUpdate = True
            .Clear()
            .CER = uClassAva.CER
            .CERDS = uClassAva.CERDS
            .StatoFisico = uClassAva.StatoFisico

            .CP = uClassAva.CP
            .CPSec = uClassAva.CPSec


            .ONU = uClassAva.ONU

            .Classe = uClassAva.Classe
            .ONUDS = uClassAva.ONUDS

            .Kemler = uClassAva.Kemler
            .GI = uClassAva.GI

            .CodiceRestrizioneGalleria = uClassAva.CodiceRestrizioneGalleria
            .CodiceClassificazione = uClassAva.CodiceClassificazione
            .DisposizioniSpeciali = uClassAva.DisposizioniSpeciali

            .QtaEsenti = uClassAva.QtaEsenti
            .QtaLimitate = uClassAva.QtaLimitate


            .SuspendUpdate = Me.conMain.Panel2Collapsed

        End With
    End Sub


#End Region


#Region " Report Methods "

    Public Overridable Function PrintPreview() As Boolean
        Dim boRisp As Boolean = False
        Try
            ' IIf evaluates both branches but only chooses a value here, so the localisation falls
            ' back to "it" when it is null or empty.
            If rptManager Is Nothing Then rptManager = _
                New clReportMan("CLA", IIf(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))

            If (Not Me.boInitPreview) Then
                ' An empty report name means the user chose none. The form then goes back to the
                ' first tab and returns True, and no preview is built.
                Dim sNomeClasse As String = rptManager.ChooseReport(Me)
                If Not String.IsNullOrEmpty(sNomeClasse) Then

                    priupdlogo()

                    ' Report names ending in ".en" get the LocalReportONU table and the
                    ' destination locale "en". Any other name clears the destination locale.
                    If sNomeClasse.EndsWith(".en") Then
                        Dim dslocalizzato As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource

                        Me.rptManager.ReportParameter("LocalisationTable") = dslocalizzato.Tables("LocalReportONU")
                        Me.rptManager.ReportParameter("LocaleDestination") = "en"
                    Else
                        Me.rptManager.ReportParameter("LocaleDestination") = Nothing
                    End If

                    rptManager.NomeClasse = sNomeClasse

                    rptManager.DataSetSource = dsADR

                    rptManager.DefaultFileName = sDefaultFileName

                    ' The preview control is placed in P4. boInitPreview is set only when the cast
                    ' gives a control, so a failed attempt asks for a report again on the next
                    ' call.
                    Me.uPrw = CType(rptManager.PrintPreviewControl(Me.P4), Jallavik.ADR.Reports.ucPreview)
                    Me.boInitPreview = Not (Me.uPrw Is Nothing)
                    boRisp = Me.boInitPreview
                Else
                    Me.T1.SelectedIndex = 0
                    boRisp = True
                End If

            Else
                priupdlogo()

                Me.uPrw.RefreshReport()
                boRisp = True
            End If

        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            boRisp = False

        End Try

        ' On failure, including an exception, the tab control goes back to the first page so the
        ' empty preview page is not left showing.
        If Not boRisp Then Me.T1.SelectedIndex = 0

        Return boRisp
    End Function

    Public Overridable Function PrintMe() As Boolean
        Dim boRisp As Boolean = False

        If rptManager Is Nothing Then rptManager = _
                New clReportMan("CLA", IIf(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))

        ' Every call asks for the report again. An empty answer counts as a cancellation and
        ' returns True without printing.
        Dim sNomeClasse As String = rptManager.ChooseReport(Me)
        If Not String.IsNullOrEmpty(sNomeClasse) Then

            priupdlogo()

            If sNomeClasse.EndsWith(".en") Then
                Dim dslocalizzato As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource

                Me.rptManager.ReportParameter("LocalisationTable") = dslocalizzato.Tables("LocalReportONU")
                Me.rptManager.ReportParameter("LocaleDestination") = "en"
            Else
                Me.rptManager.ReportParameter("LocaleDestination") = Nothing
            End If

            rptManager.NomeClasse = sNomeClasse

            rptManager.DataSetSource = dsADR

            boRisp = rptManager.PrintReport()
        Else
            boRisp = True
        End If

        Return boRisp
    End Function
    Public Overridable Function ExportMe() As Boolean
        Dim boRisp As Boolean = False

        If rptManager Is Nothing Then rptManager = _
                New clReportMan("CLA", IIf(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))

        ' Sets up the report the same way as PrintMe, but also passes the default file name so the
        ' export suggests the document's CI.
        Dim sNomeClasse As String = rptManager.ChooseReport(Me)

        If Not String.IsNullOrEmpty(sNomeClasse) Then

            priupdlogo()

            If sNomeClasse.EndsWith(".en") Then
                Dim dslocalizzato As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource

                Me.rptManager.ReportParameter("LocalisationTable") = dslocalizzato.Tables("LocalReportONU")
                Me.rptManager.ReportParameter("LocaleDestination") = "en"
            Else
                Me.rptManager.ReportParameter("LocaleDestination") = Nothing
            End If

            rptManager.NomeClasse = sNomeClasse

            rptManager.DataSetSource = dsADR


            rptManager.DefaultFileName = sDefaultFileName


            boRisp = rptManager.ExportReport(Me)
        Else
            boRisp = True
        End If

        Return boRisp
    End Function

#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        conMain.BringToFront() ' under Mono the window shows its own bars (no merge): the content goes below them

        ' Add any initialization after the InitializeComponent() call.
		BaseApp.FixDefaultFont(Controls)

        ' The tick count is taken when the form is constructed, before Init and before any load.
        iLastTick = System.Environment.TickCount

        ' The dataset must exist before Init, which builds its binding sources on this dataset's
        ' Azienda and docRicerca tables.
        Me.dsADR = New Jallavik.ADR.Datasets.adrfuDataSet
        Me.Init()


    End Sub

End Class
