Imports Jallavik.Framework
Imports Jallavik.Framework.App
Imports Jallavik.Framework.Core
Imports Jallavik.Framework.Core.Time
Imports Jallavik.Framework.DataTable
Imports Jallavik.Framework.Data.Sql
Imports Jallavik.Framework.Data
Imports Jallavik.Framework.TextUtils
Imports Jallavik.ADR.DS
Imports System.Text
Imports System.Data.SqlClient
Imports SortOrder = System.Windows.Forms.SortOrder
Imports Jallavik.ADR.DS.ds_DAB
Imports Jallavik.ADR.DS.ds_Report

Namespace UI
''' <summary>
''' Virtual-mode grid over an archive view: cells are filled on demand from clCache, which loads
''' ROWSPERPAGE rows per page. The grid columns must stay in the same order as sSelectFields,
''' because cell lookups go by position.
''' </summary>
Public Class ucgrdDOC

#Region " Members "

	''' <summary>
	''' Each cache page in the resultset will hold 64 rows
	''' </summary>
	''' <remarks></remarks>
	Private Const ROWSPERPAGE As Integer = 64

	''' <summary>
	''' Elenco delle colonne da selezionare; devono corrispondere
	''' alle colonne visibili del controllo DataGrid
	''' </summary>
	''' <remarks></remarks>
	Private sSelectFields As String = "Stato, CI, dtDoc, RagioneSociale, CER, CERDS, ONU, ONUDS, UMDS, QTA, QtaMax, CT, Classe, GI, Etichetta1, Etichetta2, Etichetta3, Etichetta4, Kemler, StatoFisico, GUIDP_Azienda, GUIDP_Testata, GUID"

	''' <summary>
	''' Valore del GUID dell'Azienda per filtrare la GRID
	''' </summary>
	''' <remarks></remarks>
	Private gGUIDAzienda As Guid = Guid.Empty

	''' <summary>
	''' Ininitalization flag
	''' </summary>
	''' <remarks></remarks>
	Private boInit As Boolean = False

	''' <summary>
	''' In-Memory Cache object to hold data and to return it to the grid as we need it
	''' </summary>
	''' <remarks>We'll use a fully scrollable cache here that gives Excel-like scrolling performance.</remarks>
	Private memoryCache As clCache

	''' <summary>
	''' Keeps track of how many rows we have
	''' </summary>
	''' <remarks></remarks>
	Private iRowCount As Integer = 0

	''' <summary>
	''' Keeps track of how many columns we have
	''' </summary>
	''' <remarks></remarks>
	Private iColCount As Integer = 0

	''' <summary>
	''' Keeps total of how many rows we have filtered
	''' </summary>
	''' <remarks></remarks>
	Private iRowTOT As Integer = 0

	''' <summary>
	''' Indicate del log da sottomettere al server
	''' </summary>
	''' <remarks></remarks>
	Private sIndicate As String = String.Empty
#End Region

#Region "Events"

	''' <summary>
	''' Delega per far visualizzare gli eventuali errori in fase di estrazione
	''' </summary>
	''' <param name="ex"></param>
	''' <remarks></remarks>
	Public Delegate Sub eErrorEventHandler(ByRef ex As System.Exception)
	Public Event eError As eErrorEventHandler

	''' <summary>
	''' Si verifica a fronte di una selezione dell'utente, indipendentemente dal suo stato precedente
	''' </summary>
	''' <remarks></remarks>
	Public Event eSelectionChange()

	''' <summary>
	''' Si verifica a fronte del raggiungimento di uno stato di non Selezione (GRID vuota)
	''' </summary>
	''' <remarks></remarks>
	Public Event eSelectionNone()

	''' <summary>
	''' Si verifica a fronte del doppio click sulla GRID
	''' </summary>
	''' <remarks></remarks>
	Public Event eRowDoubleClick()
#End Region

#Region " Properties "
	''' <summary>
	''' Restituisce la condizione di ORDER BY per la query, estraendola
	''' per differenza dalla GRID
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Private ReadOnly Property OrderBY() As String
		Get
			Dim sOrderBY As String = String.Empty
			If BaseApp.DesignMode() Then
				Return sOrderBY
			End If
			Dim sOrderFLD As String = String.Empty
			' Sorted columns are combined in grid column order, not click order. With dtDoc
			' descending and ONU ascending the result is "dtDoc DESC  , ONU ASC ".
			For Each c As DataGridViewColumn In grdList.Columns
				Select Case c.HeaderCell.SortGlyphDirection
				Case SortOrder.Ascending
					' Drops the three-letter "col" prefix, so each column name must be "col" plus
					' its view field, e.g. "coldtDoc" gives "dtDoc DESC ".
					sOrderFLD = Mid(c.Name, 4) & " ASC "
				Case SortOrder.Descending
					sOrderFLD = Mid(c.Name, 4) & " DESC "
				Case SortOrder.None
					Continue For
				End Select
				If Not sOrderFLD = String.Empty Then
					If sOrderBY = String.Empty Then
						sOrderBY = sOrderFLD
					Else
						sOrderBY = sOrderBY & " , " & sOrderFLD
					End If
					sOrderFLD = String.Empty
				End If
			Next c
			Return sOrderBY
		End Get
	End Property


	''' <summary>
	''' Restituisce la condizione di WHERE addizionale per la query
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Private ReadOnly Property WhereADD() As String
		Get
			Dim sb As StringBuilder = Nothing
			If BaseApp.DesignMode() Then
				Return String.Empty
			End If

			If String.IsNullOrEmpty(FilterText) Then
				sIndicate = "RTF_ucgrdDOC_Filtra_USR"
			Else
				sIndicate = "RTF_ucgrdDOC_Filtra"
			End If

			' Stato ending in 'X' marks trashed rows and ending in '$' marks Guasti rows. Tutti
			' hides both, and without search text it also hides 'ROW'.
			If FilterFlags = enFilterMode.Tutti Then
				If Not String.IsNullOrEmpty(FilterText) Then
					priAppendConds(sb, "( Stato NOT LIKE '%$' AND Stato NOT LIKE '%X' )")
				Else
					priAppendConds(sb, "( Stato NOT LIKE '%$' AND Stato NOT LIKE '%X' AND Stato <> 'ROW')")
				End If
			ElseIf (FilterFlags And enFilterMode.Cestino) = enFilterMode.Cestino Then
				sIndicate = "RTF_ucgrdDOC_Filtra_TRA"
				If FilterFlags = enFilterMode.Cestino Then
					priAppendConds(sb, "( Stato LIKE '%X' )")
				Else
					If (FilterFlags And enFilterMode.TremcardsRifiuto) = enFilterMode.TremcardsRifiuto Then
						priAppendConds(sb, "( Stato = 'CEX' )")
					End If
					If (FilterFlags And enFilterMode.TremcardsMateria) = enFilterMode.TremcardsMateria Then
						priAppendConds(sb, "( Stato = 'ONX' )")
					End If
					If (FilterFlags And enFilterMode.CalcoliEsenzione) = enFilterMode.CalcoliEsenzione Then
						priAppendConds(sb, "( Stato = 'ESX' OR Stato = 'ROX' )")
					End If
					If (FilterFlags And enFilterMode.Classificazioni) = enFilterMode.Classificazioni Then
						priAppendConds(sb, "( Stato = 'CLX' )")
					End If
				End If
			Else
				If (FilterFlags And enFilterMode.Guasti) = enFilterMode.Guasti Then
					sIndicate = "RTF_ucgrdDOC_Filtra"
					If FilterFlags = enFilterMode.Guasti Then
						priAppendConds(sb, "( Stato LIKE '%$' )")
					Else
						If (FilterFlags And enFilterMode.TremcardsRifiuto) = enFilterMode.TremcardsRifiuto Then
							priAppendConds(sb, "( Stato = 'CE$' )")
						End If
						If (FilterFlags And enFilterMode.TremcardsMateria) = enFilterMode.TremcardsMateria Then
							priAppendConds(sb, "( Stato = 'ON$' )")
						End If
						If (FilterFlags And enFilterMode.CalcoliEsenzione) = enFilterMode.CalcoliEsenzione Then
							priAppendConds(sb, "( Stato = 'ES$' OR Stato = 'RO$' )")
						End If
						If (FilterFlags And enFilterMode.Classificazioni) = enFilterMode.Classificazioni Then
							priAppendConds(sb, "( Stato = 'CL$' )")
						End If
					End If
				Else
					If (FilterFlags And enFilterMode.TremcardsRifiuto) = enFilterMode.TremcardsRifiuto Then
						priAppendConds(sb, "( Stato = 'CER' )")
					End If
					If (FilterFlags And enFilterMode.TremcardsMateria) = enFilterMode.TremcardsMateria Then
						priAppendConds(sb, "( Stato = 'ONU' )")
					End If
					If (FilterFlags And enFilterMode.CalcoliEsenzione) = enFilterMode.CalcoliEsenzione Then
						priAppendConds(sb, "( Stato = 'ESE' OR Stato = 'ROW' )")
					End If
					If (FilterFlags And enFilterMode.Classificazioni) = enFilterMode.Classificazioni Then
						priAppendConds(sb, "( Stato = 'CLA' )")
					End If
				End If
			End If

			' sIndicate is overwritten in priority order: base, then trash/Guasti, then single
			' type flag, then search text at the end.
			Select Case FilterFlags
				Case enFilterMode.TremcardsRifiuto
					sIndicate = "RTF_ucgrdDOC_Filtra_CER"
				Case enFilterMode.TremcardsMateria
					sIndicate = "RTF_ucgrdDOC_Filtra_ONU"
				Case enFilterMode.CalcoliEsenzione
					sIndicate = "RTF_ucgrdDOC_Filtra_ESE"
				Case enFilterMode.Classificazioni
					sIndicate = "RTF_ucgrdDOC_Filtra_CLA"
			End Select

			' The OR-ed kinds are one group, so the company and text conditions below apply to each of them.
			If sb IsNot Nothing Then sb.Insert(0, " (").Append(") ")
			If(Not gGUIDAzienda.Equals(Guid.Empty)) Then
				priAppendConds(sb, "( GUIDP_Azienda = '" & gGUIDAzienda.ToString() & "' )", "AND")
			End If

			If Not String.IsNullOrEmpty(FilterText) Then
				Dim sTMP As String = String.Empty
				sIndicate = "RTF_ucgrdDOC_Filtra_USR"
				' Single-pass loop used as a breakable block: the first non-empty specific filter
				' wins, and the description search runs only if none is set.
				For i As Integer = 0 To 0
					If Not String.IsNullOrEmpty(FilterONU) Then
						If (FilterONU.Length = 4) Then
							' FilterONU holds 1 to 4 digits only; exactly 4 means a full number,
							' fewer means a prefix.
							sTMP = " ONU = '" & FilterONU & "' "
						Else
							sTMP = " ONU LIKE '" & FilterONU & "%' "
						End If
						Exit For
					End If
					If Not String.IsNullOrEmpty(FilterCER) Then
						If (FilterCER.Length = 6) Then
							sTMP = " CER = '" & FilterCER & "' "
						Else
							sTMP = " CER LIKE '" & FilterCER & "%' "
						End If
						Exit For
					End If
					If Not String.IsNullOrEmpty(FilterCI) Then
						sTMP = " CI = '" & priSqlText(FilterCI) & "' OR  CI LIKE '" & priSqlText(FilterCI) & "%' "
						Exit For
					End If
					If Not String.IsNullOrEmpty(FilterDate) Then
						' Documents without dtDoc are matched on their creation date instead; any time of that day matches.
						Dim sDay As String = "'" & CDate(FilterDate).Date.ToString("yyyy-MM-ddTHH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
						Dim sNextDay As String = "'" & CDate(FilterDate).Date.AddDays(1).ToString("yyyy-MM-ddTHH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
						sTMP = "  dtDoc >= " & sDay & " AND dtDoc < " & sNextDay & " OR (  dtDoc is null AND  dtCreazione >= " & sDay & " AND dtCreazione < " & sNextDay & " ) "
						Exit For
					End If
					sTMP = " ONUDS LIKE '%" & priSqlText(FilterText) & "%' "
					' non ricerco anche per NUMERO CER (questo lo consento solo per le schede ADR)
					If (FilterFlags And enFilterMode.TremcardsMateria) <> enFilterMode.TremcardsMateria Then
						sTMP = sTMP & " OR CERDS LIKE '%" & priSqlText(FilterText) & "%' "
					End If
				Next i
				If Not String.IsNullOrEmpty(sTMP) Then
					priAppendConds(sb, "( " & sTMP & " )", "AND")
				End If

			End If

			If sb Is Nothing Then
				Return String.Empty
			Else
				Return sb.ToString
			End If
		End Get
	End Property

	''' <summary>
	''' In base al FlagDoc verifica se restituire la tabella Doc/Cla o Ese
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Private ReadOnly Property GetTable() As String
		Get
			' Only a single type flag selects a dedicated view; Tutti and any combination use
			' vArchivio.
			Dim result As String = "vArchivio"
			Select Case FilterFlags
				Case enFilterMode.TremcardsRifiuto, enFilterMode.TremcardsMateria
					result = "vArchivioDOC"
				Case enFilterMode.CalcoliEsenzione
					result = "vArchivioESE"
				Case enFilterMode.Classificazioni
					result = "vArchivioCLA"
			End Select
			Return result
		End Get
	End Property

	''' <summary>
	''' Recupera il parametro di filtro della Strigna in base alla tabella
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Private sFilterONU As String = String.Empty
	Public ReadOnly Property FilterONU() As String
		Get
			Return sFilterONU
		End Get
	End Property

	Private sFilterCER As String = String.Empty
	Public ReadOnly Property FilterCER() As String
		Get
			Return sFilterCER
		End Get
	End Property

	Private sFilterDate As String = String.Empty
	Public ReadOnly Property FilterDate() As String
		Get
			Return sFilterDate
		End Get
	End Property

	Private sFilterCI As String = String.Empty
	Public ReadOnly Property FilterCI() As String
		Get
			Return sFilterCI
		End Get
	End Property

	''' <summary>
	''' Filter that tells us if we want to show finished/closed, unfinished/open or both
	''' </summary>
	''' <remarks></remarks>
	Private byFilterFlags As enFilterMode = enFilterMode.Tutti
	Public Property FilterFlags() As enFilterMode
		Get
			Return byFilterFlags
		End Get
		Private Set(ByVal value As enFilterMode)
			byFilterFlags = value
		End Set
	End Property

	''' <summary>
	''' Testo di ricerca come filtro
	''' </summary>
	''' <value>La particolare struttura del testo di ricerca definisce quale parametro filtrare </value>
	''' <returns></returns>
	''' <remarks></remarks>
	Private sFilterText As String = String.Empty
	Public Property FilterText() As String
		Get
			Return sFilterText
		End Get
		Private Set(ByVal value As String)
			Dim boCER As Boolean = False
			Dim boONU As Boolean = False
			sFilterText = value
			sFilterONU = String.Empty
			sFilterCER = String.Empty
			sFilterDate = String.Empty
			sFilterCI = String.Empty
			' The checks run in this order: "rif. " prefix or the current language's one (case-insensitive), then a date, then
			' digits. IsDate follows the current culture. Text matching none of them, or 7+
			' digits, or a number like "1.5", leaves every specific filter empty and falls back to
			' a description search.
			If sFilterText.ToLower() Like "rif. *" OrElse sFilterText.ToLower() Like BaseApp.GetString("Rif.").ToLower() & " *" Then
				sFilterCI = sFilterText
				Exit Property
			End If
			If IsDate(sFilterText) Then
				sFilterDate = sFilterText
				Exit Property
			End If
			If IsNumeric(sFilterText) Then
				'se 6 o 5 numeri metto anche la ricerca per CER
				boCER = ((sFilterText Like "######") Or (sFilterText Like "#####")) And (Not (FilterFlags = enFilterMode.TremcardsMateria))
				If boCER = False Then
					boONU = (sFilterText Like "####") Or (sFilterText Like "###") Or (sFilterText Like "##") Or (sFilterText Like "#")
				End If
			End If
			If boONU Then
				sFilterONU = sFilterText
				Exit Property
			End If
			If boCER Then
				sFilterCER = sFilterText
				Exit Property
			End If
		End Set
	End Property

	''' <summary>
	''' Restituisce il tipo doc dell'elemento
	''' </summary>
	''' <remarks></remarks>
	Private sTipoSelezionato As String = String.Empty
	Public ReadOnly Property SelectedTipo() As String
		Get
			' Filled only by SelectedItems; call that first or the value is stale.
			Return sTipoSelezionato
		End Get
	End Property

	''' <summary>
	''' Recupera o imposta lo stato MultiSelect della Grid
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property MultiSelect() As Boolean
		Get
			Return grdList.MultiSelect
		End Get
		Set(ByVal value As Boolean)
			grdList.MultiSelect = value
		End Set
	End Property
#End Region

#Region " Public Methods "
	''' <summary>
	''' Imposta il filtro
	''' </summary>
	''' <param name="byNewFilterFlags"></param>
	''' <param name="sNewFilterText"></param>
	''' <remarks></remarks>
	Public Sub SetFilter(ByVal byNewFilterFlags As enFilterMode, ByVal sNewFilterText As String, ByVal gNewGUIDAzienda As Guid)
		'Accept these filter parameters
		FilterFlags = byNewFilterFlags
		' FilterFlags must be set first: the FilterText setter reads it to decide whether 5- or
		' 6-digit text counts as a CER code.
		FilterText = sNewFilterText
		gGUIDAzienda = gNewGUIDAzienda
	End Sub


	''' <summary>
	''' Effettua il filtro in base al filtro impostato
	''' </summary>
	''' <remarks></remarks>
	Public Function Filtra() As Boolean

		Dim boRet As Boolean = False
		Try
			If iRowCount > 0 Then
				grdList.CurrentCell = grdList(0, 0)
			End If
			iRowTOT = 0

			Dim sqlDR As clSQLDataRetriever = New clSQLDataRetriever(BaseApp.Current.ConnectionMan.MyConnection.ConnectionString, GetTable)
			sqlDR.SelectFields = sSelectFields
			' WhereADD also sets sIndicate as a side effect, so it must be read before Indicate is
			' called below.
			sqlDR.WhereADD = WhereADD
			sqlDR.OrderColumn = " CI "
			sqlDR.OrderBY = OrderBY
			'Create an In-Memory cache to hold our data
			memoryCache = New clCache(sqlDR, ROWSPERPAGE)

			' Hidden when the only flag is TremcardsMateria, matching the CER rules in the
			' FilterText setter and the text search.
			colCER.Visible = Not (FilterFlags = enFilterMode.TremcardsMateria)
			colCERDS.Visible = Not (FilterFlags = enFilterMode.TremcardsMateria)
			' With a company filter every row belongs to that company, so its name is not shown.
			colRagioneSociale.Visible = gGUIDAzienda.Equals(Guid.Empty)
			colUMDS.Visible = ((FilterFlags And enFilterMode.TremcardsMateria) = enFilterMode.TremcardsMateria) Or ((FilterFlags And enFilterMode.CalcoliEsenzione) = enFilterMode.CalcoliEsenzione) Or (FilterFlags = enFilterMode.Tutti)
			colQTA.Visible = colUMDS.Visible
			colQTAMax.Visible = colUMDS.Visible

			'Get row and column info from sqlDR
			iRowCount = sqlDR.RowCount
			iColCount = sqlDR.Columns.Count

			'Set # of rows in grid
			grdList.RowCount = iRowCount
			grdList.Refresh()
			BaseApp.Current.Indicate(sIndicate)
			boRet = True
		Catch srqlx As System.Data.SqlClient.SqlException
			RaiseEvent eError(srqlx.GetBaseException)
		End Try
		Return boRet
	End Function

	''' <summary>
	''' Restituisce gli elementi selezionati della Grid
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SelectedItems() As IDictionary(Of Guid, String)
		Dim retVal As Dictionary(Of Guid, String) = New Dictionary(Of Guid, String)
		Try
			sTipoSelezionato = String.Empty
			If (Not memoryCache Is Nothing) AndAlso (iColCount > 0) AndAlso (grdList.SelectedRows.Count > 0) Then
				If grdList.MultiSelect Then
					Dim sSelTipoChk As String = String.Empty
					For Each oSql As DataGridViewRow In grdList.SelectedRows
						' Column iColCount is the last selected field, GUID; column 1 is Stato,
						' whose first two letters give the type.
						Dim gGUID As Guid = Guid.Parse(memoryCache.RetrieveElement(oSql.Index, iColCount))
						Dim sRow As String = memoryCache.RetrieveElement(oSql.Index, 1).Substring(0, 2)

						' "*" marks a mixed selection and stays once set. An unknown prefix leaves
						' the previous type in place.
						If sTipoSelezionato <> "*" Then
							Select Case sRow
								Case "CE", "ON"
									sTipoSelezionato = "DOC"
								Case "ES"
									sTipoSelezionato = "ESE"
								Case "CL"
									sTipoSelezionato = "CLA"
								Case "RO"
									sTipoSelezionato = "ROW"

							End Select
							If sSelTipoChk = String.Empty Then
								sSelTipoChk = sTipoSelezionato
							ElseIf Not (sSelTipoChk = sTipoSelezionato) Then
								sTipoSelezionato = "*"
							End If
						End If
						' A GUID already in the dictionary makes Add throw. The exception is
						' logged and the items collected so far are returned.
						retVal.Add(gGUID, sRow)
					Next
				Else
					' Without MultiSelect only the current cell's row is returned, not
					' SelectedRows.
					Dim gGUID As Guid = Guid.Parse(memoryCache.RetrieveElement(grdList.CurrentCell.RowIndex, iColCount))
					Dim sRow As String = memoryCache.RetrieveElement(grdList.CurrentCell.RowIndex, 1).Substring(0, 2)
					Select Case sRow
						Case "CE", "ON"
							sTipoSelezionato = "DOC"
						Case "ES"
							sTipoSelezionato = "ESE"
						Case "CL"
							sTipoSelezionato = "CLA"
						Case "RO"
							sTipoSelezionato = "ROW"

					End Select
					retVal.Add(gGUID, sRow)
				End If
			End If

		Catch ex As Exception
			BaseApp.Current.GlobalLogger.Append(ex)
		End Try
		Return retVal
	End Function
#End Region

#Region " Control Event Handlers "
	''' <summary>
	''' Fires when the below occurs:
	'''		"User selects a row from the current page"
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub grdList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdList.CellDoubleClick

		RaiseEvent eRowDoubleClick()

	End Sub
	''' <summary>
	''' Handles situation when the user clicks on a column header.
	''' The data from the user's grid selection is re-cached here.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub grdList_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdList.ColumnHeaderMouseClick
		' Clicks cycle None, Ascending, Descending, None. Other columns keep their glyphs, so sort
		' keys add up across clicks. A bold header marks a sorted column.
		Dim cell As DataGridViewColumnHeaderCell = grdList.Columns(e.ColumnIndex).HeaderCell
		' Update the cell's appearance and the grid's sort order.
		Select Case cell.SortGlyphDirection
			Case SortOrder.Ascending
				' Sort in descending order. 
				cell.SortGlyphDirection = SortOrder.Descending
				cell.Style.Font = New Font(grdList.DefaultCellStyle.Font, FontStyle.Bold)
			Case SortOrder.Descending
				' Return to original order. 
				cell.SortGlyphDirection = SortOrder.None
				cell.Style.Font = New Font(grdList.DefaultCellStyle.Font, FontStyle.Regular)
			Case SortOrder.None
				' Sort in ascending order. 
				cell.SortGlyphDirection = SortOrder.Ascending
				cell.Style.Font = New Font(grdList.DefaultCellStyle.Font, FontStyle.Bold)
		End Select

		'Reloads the data with the new sort order.
		Filtra()
		cell = Nothing
	End Sub

	''' <summary>
	''' This event is fired by the grid when the grid and/or cache determine
	''' that a data value needs to be displayed. 
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub grdList_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles grdList.CellValueNeeded
		Try
			If iRowCount > 0 Then
				If Not memoryCache Is Nothing Then
					' Cache columns are 1-based in sSelectFields order, so grid column 0 (Stato)
					' is cache column 1. Inserting or reordering a grid column shifts every value
					' after it.
					Dim o As Object = memoryCache.RetrieveElement(e.RowIndex, e.ColumnIndex + 1)
					If o Is Nothing Then
						o = String.Empty
					Else
						Select Case e.ColumnIndex
							Case 0
								' Any Stato starting with the same two letters gets the same icon,
								' e.g. 'CER', 'CEX' and 'CE$'. A value shorter than two characters
								' throws and the Catch below shows an empty cell.
								Select Case o.ToString.Substring(0, 2)
									Case "CE"
										o = My.Resources.docCER24
									Case "ON"
										o = My.Resources.docONU24
									Case "CL"
										o = My.Resources.docCLA24
									Case "ES"
										o = My.Resources.docESE24
									Case "RO"
										o = My.Resources.docXXX24
									Case Else
										o = My.Resources.docXXX24
								End Select
							' Position-based: 2 is dtDoc and 7 is ONUDS. Update these cases if the
							' columns move.
							Case 2
								If IsDate(o) Then
									o = TimeUtils.DateDS(o, True)
								End If
							Case 7
								If Not o Is Nothing Then
									o = o.ToString.ToUpperInvariant
								End If
						End Select
					End If
					e.Value = o
				End If
			End If
		Catch
			e.Value = String.Empty
		End Try
	End Sub

	''' <summary>
	''' Overview: Notifies subscriber if selection changed or no selection
	''' 				on the grid
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub grdList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdList.SelectionChanged

		RaiseEvent eSelectionChange()

		Dim intRow As Integer = -1

		' With no current cell intRow stays -1 and eSelectionNone follows the eSelectionChange
		' already raised.
		If grdList.CurrentCell Is Nothing Then
		Else
			intRow = grdList.CurrentCell.RowIndex
		End If

		If intRow < 0 Then
			RaiseEvent eSelectionNone()
		End If

	End Sub

#End Region

#Region " Tool Methods "
	''' <summary>
	''' Appends a condition to the SqlDataRetriever's WHERE clause
	''' </summary>
	''' <param name="sb"></param>
	''' <remarks></remarks>
	Private Sub priAppendConds(ByRef sb As StringBuilder, ByVal sCond As String)
		priAppendConds(sb, sCond, "OR")
	End Sub

	''' <summary>
	''' sb is created on first use and passed back ByRef. The first condition gets no operator, so
	''' A, then B with OR, then C with AND gives " A  OR B  AND C ".
	''' </summary>
	Private Sub priAppendConds(ByRef sb As StringBuilder, ByVal sCond As String, ByVal sOperator As String)
		If sb Is Nothing Then
			sb = New StringBuilder(1024)
			sb.AppendFormat(" {0} ", sCond)
		Else
			sb.AppendFormat(" {0} {1} ", sOperator, sCond)
		End If
	End Sub

	''' <summary>
	''' Raddoppia gli apici per l'uso del testo in una stringa SQL
	''' </summary>
	''' <param name="sText"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Shared Function priSqlText(ByVal sText As String) As String
		If sText Is Nothing Then
			Return String.Empty
		End If
		' Doubles single quotes so the text stays inside a SQL literal, e.g. O'Neil becomes
		' O''Neil.
		Return sText.Replace("'", "''")
	End Function
#End Region

	Public Sub New()

		' Chiamata richida da Progettazione Windows Form.
		InitializeComponent()

		' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent().
		grdList.Columns(2).HeaderCell.SortGlyphDirection = SortOrder.Descending
	End Sub
End Class
End Namespace
