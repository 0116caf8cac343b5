' Manages an address book of companies: it loads Azienda rows and their fraBLOB rows into dsADR,
' shows them through bsAziende, and lets the user add, edit, soft-delete, restore and print them.
' A company is never deleted at once. Deleting sets its Stato to "DEL", which moves it to the bin
' tab, and only a second delete from the bin removes the row. Every change ends in Salva, which
' sends only the changed rows back through the table adapter. The tab strip drives
' bsAziende.Filter through GetFilter. The form's Tag set to "!" stops that filter update while the
' tabs are being built during load.
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Core
Imports Jallavik.Framework.Core.Log
Imports Jallavik.Framework.App.Main
Imports Jallavik.Framework.UI.App
Imports Jallavik.Framework.UI.Theme
Imports Jallavik.Framework.UI.Reports
Imports Jallavik.ADR.Datasets.adrfuDataSet
Imports System.Text

Public Class frmRubrica
    Implements Framework.App.IAppWinStyle

    ''' <summary>
    ''' Holds the GUID of the row under bsAziende's cursor, or Guid.Empty when there is none. It is
    ''' kept up to date by the PositionChanged handler and checked before a grid double-click opens
    ''' the editor.
    ''' </summary>
    Private gGUIDSelezionato As Guid = Guid.Empty

    ''' <summary>
    ''' Created on the first print, preview or export and then reused, so report parameters set by
    ''' one call are still there for the next.
    ''' </summary>
    Protected rptManager As absReportMan

#Region " Gestione dati "
    ''' <summary>
    ''' Fills Azienda and fraBLOB from the database. When boForza is False the tables are not
    ''' emptied first. An empty Azienda table forces a clear-and-fill, so the first load reports the
    ''' "reloaded" message. It returns False after logging and showing any exception in the status
    ''' bar, and the success message in Finally is shown only when the fill worked.
    ''' </summary>
    Public Function Aggiorna(ByVal boForza As Boolean) As Boolean
        Dim boRit As Boolean = False
        Try
            If Not boForza Then
                boForza = (dsADR.Azienda.Rows.Count = 0)
            End If

            Using T As New Datasets.adrfuDataSetTableAdapters.AziendaTableAdapter
                T.ClearBeforeFill = boForza
                T.Fill(dsADR.Azienda)
            End Using

            Using T As New Datasets.adrfuDataSetTableAdapters.fraBLOBTableAdapter
                T.ClearBeforeFill = boForza
                T.Fill(dsADR.fraBLOB)
            End Using
            ' The sort is set again after each fill, so the grid lists companies by name in
            ' ascending order.
            bsAziende.Sort = " RagioneSociale ASC "
            boRit = True

        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            BaseApp.Current.Indicate("bar", ex.ToString)
            boRit = False
        Finally
            If boRit Then
                If boForza Then
                    BaseApp.Current.Indicate("bar", BaseApp.GetString("Elenco aziende ricaricato correttamente."))
                Else
                    BaseApp.Current.Indicate("bar", BaseApp.GetString("Elenco aziende caricato correttamente."))
                End If
            End If
        End Try
        Return boRit
    End Function

    ''' <summary>
    ''' Opens the company dialog on bsAziende's current row. It returns True only when the user
    ''' confirms and Salva succeeds. On cancel, CancelEdit drops the pending edit on the current
    ''' item. Nuovo relies on a False result to discard a new row.
    ''' </summary>
    Public Function Proprieta() As Boolean
        Dim boRit As Boolean = False
        Using frmAzi As New frmProAzienda(bsAziende, dsADR)
        If frmAzi.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If Not Salva() Then
                BaseApp.Current.EventMan.Display()
            Else
                boRit = True
            End If
        Else
            Me.bsAziende.CancelEdit()
        End If
        End Using
        Return boRit
    End Function

    Public Sub Nuovo()
        ' Only the new row is rejected below, so earlier pending rows are left as they are.
        Dim aziRow As AziendaRow = dsADR.Azienda.NewAziendaRow
        ' The GUID is set before the row is added so that bsAziende.Find can locate the row
        ' straight away.
        Dim gGUID As Guid = Guid.NewGuid
        aziRow.GUID = gGUID
        ' "INU" is the non-deleted state, so the new row passes the "all companies" filter.
        aziRow.Stato = "INU"
        dsADR.Azienda.AddAziendaRow(aziRow)
        Dim iPos As Integer = Me.bsAziende.Find("GUID", gGUID)
        ' Find returns -1 when the current filter hides the new row, for example on the bin tab or
        ' on a letter tab while RagioneSociale is still null. The dialog then does not open and
        ' the new row is dropped.
        If iPos >= 0 Then
            Me.bsAziende.Position = iPos
            If Not Proprieta() Then
                ' RejectChanges on a row still in the Added state takes it out of the table again.
                aziRow.RejectChanges()
            Else
                ' A saved company may start with a letter that has no tab yet. Passing True
                ' inserts the new tab in its sorted place instead of appending it.
                Me.priInitIniziali(True)
            End If
        Else
            aziRow.RejectChanges()
        End If
    End Sub

    ''' <summary>
    ''' Confirms and deletes the current company in two stages, keyed on Stato, where a null Stato
    ''' counts as "INU". A row that is not yet deleted is only marked "DEL" after message 11031. A
    ''' row already marked "DEL" is removed from the table after message 11032. res starts at No, so
    ''' nothing happens when Generate returns False.
    ''' </summary>
    Public Sub Elimina()
        Try
            Dim res As Log.enMsgBoxResult = Log.enMsgBoxResult.No
            If Me.bsAziende.Current IsNot Nothing Then
                If TypeOf Me.bsAziende.Current Is DataRowView Then
                    Dim aziRow As AziendaRow = DirectCast(DirectCast(Me.bsAziende.Current, DataRowView).Row, AziendaRow)
                    Dim aziNome As String = If(aziRow.IsRagioneSocialeNull, BaseApp.GetString("<senzanome>"), aziRow.RagioneSociale.Trim)
                    If If(aziRow.IsStatoNull, "INU", aziRow.Stato.ToUpperInvariant()) = "DEL" Then
                        If BaseApp.Current.EventMan.Generate(11032, aziNome) Then
                            res = BaseApp.Current.EventMan.Display()
                        End If
                        If res = Log.enMsgBoxResult.Yes Then
                            ' RemoveCurrent leaves the row in the Deleted state. Salva selects
                            ' Deleted rows, so the adapter then sends the DELETE.
                            Me.bsAziende.RemoveCurrent()
                            If Not Salva() Then
                                BaseApp.Current.EventMan.Display()
                            End If
                        End If
                    Else
                        If BaseApp.Current.EventMan.Generate(11031, aziNome) Then
                            res = BaseApp.Current.EventMan.Display()
                        End If
                        If res = Log.enMsgBoxResult.Yes Then
                            ' This is the soft delete: the row stays in the database and only
                            ' moves to the bin filter.
                            aziRow.Stato = "DEL"
                            If Not Salva() Then
                                BaseApp.Current.EventMan.Display()
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the current company only if it is marked "DEL", setting it back to "INU" and
    ''' saving. On the bin tab, the restored row then drops out of the filtered list.
    ''' </summary>
    Public Sub Ripristina()
        Try
            If Me.bsAziende.Current IsNot Nothing Then
                If TypeOf Me.bsAziende.Current Is DataRowView Then
                    Dim aziRow As AziendaRow = DirectCast(DirectCast(Me.bsAziende.Current, DataRowView).Row, AziendaRow)
                    If If(aziRow.IsStatoNull, "INU", aziRow.Stato.ToUpperInvariant()) = "DEL" Then
                        aziRow.Stato = "INU"
                        If Not Salva() Then
                            BaseApp.Current.EventMan.Display()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes pending Azienda changes and returns False on failure. In that case it logs the error
    ''' and raises event 11019, which callers show with EventMan.Display.
    ''' </summary>
    Public Function Salva() As Boolean
        Dim boRit As Boolean = False
        Try
            ' EndEdit commits the edit open in the binding source into the DataRow; otherwise the
            ' Select below would not see the change.
            Me.bsAziende.EndEdit()
            Dim iCount As Integer
            iCount = 0
            Using T As New Datasets.adrfuDataSetTableAdapters.AziendaTableAdapter
                ' Only added, deleted and modified rows are passed to the adapter. Update returns
                ' how many rows it changed, and that count goes into the status message.
                iCount = T.Update(dsADR.Azienda.Select(String.Empty, String.Empty, _
                        DataViewRowState.Added Or DataViewRowState.Deleted Or DataViewRowState.ModifiedCurrent))
            End Using
            boRit = True
            Dim strMsg As String = String.Format(Jallavik.Framework.App.BaseApp.GetString("Salvate {0} aziende"), iCount)
            Trace.WriteLine(strMsg)
            BaseApp.Current.Indicate("bar", strMsg)

        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
            BaseApp.Current.Indicate("bar", ex.Message)
            BaseApp.Current.EventMan.Generate(11019)
            boRit = False
        End Try
        Return boRit
    End Function

    ''' <summary>
    ''' Builds a DataView row filter from the selected tab and sets the window title and labJunk to
    ''' match. The bin tab keeps "DEL" rows. The all tab keeps the others, including rows with a
    ''' null Stato. A letter tab matches only on the name, for example Tag "M" gives " (
    ''' RagioneSociale LIKE 'M%'  ) ". It returns an empty string, which means no filter, when no
    ''' known tab is selected or an error occurs.
    ''' </summary>
    Public Function GetFilter() As String
        GetFilter = String.Empty
        Try
            Dim sbFiltro As New StringBuilder(1024)
            Dim strTitolo As String = String.Empty
            If tabFiltro.SelectedTab Is pagAll Then
                sbFiltro.Append(" ( Stato <> 'DEL' ) OR ( Stato is null ) ")
                strTitolo = BaseApp.GetString("Tutte le aziende")
            ElseIf tabFiltro.SelectedTab Is pagTrash Then
                sbFiltro.Append(" ( Stato = 'DEL' ) ")
                strTitolo = BaseApp.GetString("Elenco aziende eliminate")
            ElseIf tabFiltro.SelectedTab IsNot Nothing Then
                If tabFiltro.SelectedTab.Tag IsNot Nothing Then
                    Dim lettera As String = CType(tabFiltro.SelectedTab.Tag, String)
                    ' Single quotes in the letter are doubled so the filter expression stays
                    ' valid.
                    sbFiltro.Append(" (  RagioneSociale LIKE '" & lettera.Replace("'", "''") & "%'  ) ")
                    strTitolo = BaseApp.GetString("Aziende che cominciano per") & " " & lettera
                End If
            End If
            Me.Text = strTitolo
            Me.labJunk.Text = strTitolo
            GetFilter = sbFiltro.ToString()

        Catch ex As Exception
            GetFilter = String.Empty
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Function

    ''' <summary>
    ''' Lets the user pick a report and previews it. With no companies loaded it stops with message
    ''' 11070 and returns False. An empty report name means the user chose nothing, and it returns
    ''' True so the caller shows no error.
    ''' </summary>
    Public Overridable Function PrintPreview() As Boolean
        PrintPreview = False
        If Me.dsADR.Azienda.Rows.Count = 0 Then
            BaseApp.Stop(11070)
            Exit Function
        End If
        If Me.rptManager Is Nothing Then
            ' The report manager works on "Azienda" data and uses the application's localisation,
            ' or "it" when that is empty.
            Me.rptManager = New Reports.clReportMan("Azienda", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))
        End If
        Dim strName As String = Me.rptManager.ChooseReport(Me)
        If Not (String.IsNullOrEmpty(strName)) Then
            ' Report names ending in ".en" get the LocalReportX translation table and an English
            ' target locale.
            If strName.EndsWith(".en") Then
                Dim dstTradotto As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                Me.rptManager.ReportParameter("LocalisationTable") = dstTradotto.Tables("LocalReportX")
                Me.rptManager.ReportParameter("LocaleDestination") = "en"
            Else
                ' LocaleDestination is cleared because the reused manager would otherwise keep
                ' "en" from an earlier English report.
                Me.rptManager.ReportParameter("LocaleDestination") = Nothing
            End If
            Me.rptManager.NomeClasse = strName
            Me.rptManager.DataSetSource = dsADR
            PrintPreview = Me.rptManager.PrintPreview(Me)
        Else
            PrintPreview = True
        End If
    End Function

    ''' <summary>
    ''' Follows the same steps as PrintPreview but sends the chosen report to the printer.
    ''' </summary>
    Public Overridable Function PrintMe() As Boolean
        PrintMe = False
        If Me.dsADR.Azienda.Rows.Count = 0 Then
            BaseApp.Stop(11070)
            Exit Function
        End If
        If Me.rptManager Is Nothing Then
            Me.rptManager = New Reports.clReportMan("Azienda", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))
        End If
        Dim strName As String = Me.rptManager.ChooseReport(Me)
        If Not (String.IsNullOrEmpty(strName)) Then
            If strName.EndsWith(".en") Then
                Dim dstTradotto As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                Me.rptManager.ReportParameter("LocalisationTable") = dstTradotto.Tables("LocalReportX")
                Me.rptManager.ReportParameter("LocaleDestination") = "en"
            Else
                Me.rptManager.ReportParameter("LocaleDestination") = Nothing
            End If
            Me.rptManager.NomeClasse = strName
            Me.rptManager.DataSetSource = dsADR
            PrintMe = Me.rptManager.PrintReport()
        Else
            PrintMe = True
        End If
    End Function

    ''' <summary>
    ''' Follows the same steps as PrintPreview but exports the chosen report, with a default file
    ''' name built from "Rubrica".
    ''' </summary>
    Public Overridable Function ExportMe() As Boolean
        ExportMe = False
        If Me.dsADR.Azienda.Rows.Count = 0 Then
            BaseApp.Stop(11070)
            Exit Function
        End If
        If Me.rptManager Is Nothing Then
            Me.rptManager = New Reports.clReportMan("Azienda", If(String.IsNullOrEmpty(BaseApp.Localisation), "it", BaseApp.Localisation))
        End If
        Dim strName As String = Me.rptManager.ChooseReport(Me)
        If Not (String.IsNullOrEmpty(strName)) Then
            If strName.EndsWith(".en") Then
                Dim dstTradotto As DataSet = BaseApp(Of ADRApp).Current.LocalReportDataSource
                Me.rptManager.ReportParameter("LocalisationTable") = dstTradotto.Tables("LocalReportX")
                Me.rptManager.ReportParameter("LocaleDestination") = "en"
            Else
                Me.rptManager.ReportParameter("LocaleDestination") = Nothing
            End If
            Me.rptManager.NomeClasse = strName
            Me.rptManager.DataSetSource = dsADR
            Me.rptManager.DefaultFileName = Framework.App.BaseApp.GetDefaultFileName(Framework.App.BaseApp.GetString("Rubrica"), " ")
            ExportMe = Me.rptManager.ExportReport(Me)
        Else
            ExportMe = True
        End If
    End Function

    ''' <summary>
    ''' Adds one tab per initial letter of the non-deleted company names. It takes the first
    ''' non-blank character in upper case, skips characters outside the " " to "z" range, and skips
    ''' letters whose "PagLett" tab already exists. With boReOrder False, tabs are appended, and
    ''' they come out in order because the rows are sorted by name. With True, each new tab is
    ''' placed among the tabs that follow pagTrash, and every tab there is expected to carry a
    ''' letter Tag.
    ''' </summary>
    Private Sub priInitIniziali(ByVal boReOrder As Boolean)
        Try
            ' Non avendo caricato automaticamente l'elenco devo aggiornare l'elenco delle lettere iniziali ed i pulsanti associati.
            Dim aazRows() As Datasets.adrfuDataSet.AziendaRow = DirectCast(dsADR.Azienda.Select(" ( Stato IS NULL ) or ( Stato <> 'DEL' ) ", " RagioneSociale ASC "), Datasets.adrfuDataSet.AziendaRow())
            Dim strLetteraIniziale As String
            For Each aazRow As Datasets.adrfuDataSet.AziendaRow In aazRows
                If Not (aazRow.IsRagioneSocialeNull) Then
                    If Not (aazRow.RagioneSociale.TrimStart.Length < 1) Then
                        ' Abbiamo trovato un valore da inserire.
                        strLetteraIniziale = aazRow.RagioneSociale.TrimStart.Substring(0, 1).ToUpperInvariant
                        If (strLetteraIniziale > " ") And (strLetteraIniziale < "z") Then
                            Dim strNome As String = String.Concat("PagLett", strLetteraIniziale)
                            If Not tabFiltro.Items.ContainsKey(strNome) Then
                                Dim tabRed As New Framework.UI.Tabs.TabStripButton(strLetteraIniziale)
                                tabRed.Name = strNome
                                tabRed.ToolTipText = BaseApp.GetString("Mostra solo i clienti col nome che comincia per") & " " & strLetteraIniziale
                                tabRed.Tag = strLetteraIniziale
                                If boReOrder = False Then
                                    tabFiltro.Items.Add(tabRed)
                                Else
                                    Dim iPag_Trash = tabFiltro.Items.IndexOf(pagTrash)
                                    ' Count - 2 is the index of the next-to-last item, so iPag_Idx
                                    ' + 1 in the loop always stays in range.
                                    Dim iPag_Last = tabFiltro.Items.Count() - 2  ' Cerco l'ultimo valido...
                                    Dim strStart As String
                                    Dim strEnd As String
                                    ' If pagTrash is the last item, no letter tabs exist yet and
                                    ' the new tab is simply appended.
                                    If iPag_Last < iPag_Trash Then
                                        tabFiltro.Items.Add(tabRed)
                                    ElseIf iPag_Last = iPag_Trash Then
                                        strEnd = tabFiltro.Items(iPag_Last + 1).Tag.ToString().ToUpperInvariant()
                                        If strLetteraIniziale > strEnd Then
                                            tabFiltro.Items.Add(tabRed)
                                        Else
                                            tabFiltro.Items.Insert(iPag_Last + 1, tabRed)
                                        End If
                                    Else
                                        Dim boFound As Boolean = False
                                        ' Each adjacent pair is scanned from pagTrash onward, and
                                        ' pagTrash counts as an empty lower bound. For example,
                                        ' with tabs Trash, A, M and a new "F": the pair Trash/A
                                        ' fails, the pair A/M fits, and F is inserted between A
                                        ' and M. A new "Z" fits no gap and is appended.
                                        For iPag_Idx = iPag_Trash To iPag_Last
                                            strStart = String.Empty
                                            strEnd = String.Empty
                                            If tabFiltro.Items(iPag_Idx).Name <> pagTrash.Name Then
                                                strStart = tabFiltro.Items(iPag_Idx).Tag.ToString().ToUpperInvariant()
                                            End If
                                            If tabFiltro.Items(iPag_Idx + 1).Name <> pagTrash.Name Then
                                                strEnd = tabFiltro.Items(iPag_Idx + 1).Tag.ToString().ToUpperInvariant()
                                            End If
                                            ' Posso inserire il Tab Button in questa posizione?
                                            If strLetteraIniziale > strStart And strLetteraIniziale < strEnd Then
                                                boFound = True
                                                tabFiltro.Items.Insert(iPag_Idx + 1, tabRed)
                                                Exit For
                                            End If
                                        Next iPag_Idx
                                        If Not (boFound) Then
                                            tabFiltro.Items.Add(tabRed)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try

    End Sub
#End Region

#Region " Eventi form "

    ''' <summary>
    ''' Tag "!" stops tabFiltro_SelectedTabChanged from rebuilding the filter while the letter tabs
    ''' are added and pagAll is selected. If Aggiorna fails, no tabs are built and the tab selection
    ''' is left alone.
    ''' </summary>
    Private Sub frmRubrica_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If Me.Aggiorna(False) Then
            Me.Tag = "!"
            Me.priInitIniziali(False)
            ' Seleziona il filtro di Default ad "All".
            Me.tabFiltro.SelectedTab = Me.pagAll
            Me.Tag = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Records the current row's GUID and enables edit and delete, on both toolbar and menu, only
    ''' while a row is current. Position is -1 when the filtered list is empty.
    ''' </summary>
    Private Sub bsAzienda_PositionChanged(sender As System.Object, e As System.EventArgs) Handles bsAziende.PositionChanged, bsAziende.PositionChanged
        Try
            Dim iPos As Integer = bsAziende.Position
            If (iPos >= 0) Then
                Me.gGUIDSelezionato = DirectCast(DirectCast(bsAziende.Current, DataRowView).Row, AziendaRow).GUID
            Else
                Me.gGUIDSelezionato = Guid.Empty
            End If
            tbrDel.Enabled = (iPos >= 0)
            tbrEdit.Enabled = tbrDel.Enabled
            Me.mnuEditPro.Enabled = Me.tbrEdit.Enabled
            Me.mnuEditDel.Enabled = Me.tbrDel.Enabled

        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
    End Sub

    Private Sub grdAzienda_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAzienda.CellDoubleClick
        ' This stops a double-click on an empty grid or a header from opening the editor with no
        ' current row.
        If Not (Me.gGUIDSelezionato = Guid.Empty) Then
            Proprieta()
        End If
    End Sub

    Private Sub tabFiltro_SelectedTabChanged(sender As Object, e As Framework.UI.Tabs.SelectedTabChangedEventArgs) Handles tabFiltro.SelectedTabChanged
        ' The filter is not touched while Load is setting up the tabs. The restore button is shown
        ' only on the bin tab, the only place where Ripristina has rows to act on.
        If Me.Tag <> "!" Then
            Me.bsAziende.Filter = Me.GetFilter()
        End If
        Me.tbrRestore.Visible = (Me.tabFiltro.SelectedTab Is Me.pagTrash)
    End Sub

#End Region

#Region " Eventi menu "

    Private Sub mnuEditNew_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditNew.Click, tbrNew.Click
        Nuovo()
    End Sub

    Private Sub mnuEditPro_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditPro.Click, tbrEdit.Click
        Proprieta()
    End Sub

    Private Sub tbrRestore_Click(sender As System.Object, e As System.EventArgs) Handles tbrRestore.Click
        Ripristina()
    End Sub

    Private Sub mnuEditDel_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditDel.Click, tbrDel.Click
        Elimina()
    End Sub

    Private Sub tbrPrint_Click(sender As System.Object, e As System.EventArgs) Handles tbrPrint.Click, mnuFilePrint.Click
        ' A False result means the report failed or there was no data, so pending events are
        ' displayed.
        If Me.PrintMe = False Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrPreview_Click(sender As System.Object, e As System.EventArgs) Handles tbrPreview.Click, mnuFilePreview.Click
        If Me.PrintPreview = False Then BaseApp.Current.EventMan.Display()
    End Sub

    Private Sub tbrPDF_Click(sender As System.Object, e As System.EventArgs) Handles tbrPDF.Click, mnuFilePDF.Click
        If Me.ExportMe = False Then BaseApp.Current.EventMan.Display()
    End Sub
#End Region

    ''' <summary>
    ''' The default font and theme are applied after InitializeComponent, because that is when the
    ''' controls they act on exist. The theme is applied only when a theme manager is set.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        BaseApp.FixDefaultFont(Me.Controls)
        If BaseApp.Current.ThemeMan IsNot Nothing Then BaseApp.Current.ThemeMan.ApplyApplicationStyle(Me)

    End Sub

    ''' <summary>
    ''' Gives the IAppWinStyle styling the title panel to treat as this window's title area.
    ''' </summary>
    Public ReadOnly Property TitleControls() As System.Windows.Forms.Control() Implements Framework.App.IAppWinStyle.TitleControls
        Get
            Return New Control() {Me.panTitolo}
        End Get
    End Property

End Class
