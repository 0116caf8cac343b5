' Shows the CER list in a virtual-mode DataGridView that has two modes, chosen by tab. In filter
' mode, Filtra loads only the rows that match the code and Rifiuto text boxes. In find mode, Trova
' loads the whole list and moves the current cell to the next matching row. Both modes build a
' clSQLDataRetriever from the select fields, the WHERE text from WhereADD and the ORDER BY text
' from OrderBY, then wrap it in a paged clCache and set the grid's RowCount. CellValueNeeded then
' reads each cell from that cache. Header clicks, the search button, Enter in a text box and tab
' changes rerun the query, and selection changes are reported through events.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Data.SqlClient

Imports Jallavik.Framework.App
Imports Jallavik.Framework.Data
Imports Jallavik.Framework.Data.Sql
Imports Jallavik.Framework.UI.Tabs

Namespace UI

'**************************************************************************************
' Name          :   ucgrdCER
' Description   :   Griglia elenco CER
'**************************************************************************************
Public Class ucgrdCER
    'Int32 DefaultCostant
    Private Enum enGRDFilterMode
        ''' <summary>
        ''' Filter mode shows only matching rows; find mode keeps every row and jumps between
        ''' matches.
        ''' </summary>
        enFilter = 0
        enFind = 1
    End Enum
    ''' <summary>
    ''' Page size handed to clCache, so rows are fetched from the database in blocks of this many
    ''' rather than all at once.
    ''' </summary>
    Private Const ROWSPERPAGE As Int32 = 64
    ''' <summary>
    ''' Context condition that WhereADD puts in front of the text conditions, and that Trova uses on
    ''' its own to load the full list.
    ''' </summary>
    Private sINUWhereADD As String = String.Empty
    'Variables 
    Private sSelectFields As String = " " + BaseApp.GetString("CER, Classe, SottoClasse, Rifiuto, ID") + " "
    Private sTable As String = "CER"
    ''' <summary>
    ''' Paged cache behind the virtual grid. It is replaced on every reload and read by
    ''' CellValueNeeded, SelectionChanged and SelectedItems.
    ''' </summary>
    Private memoryCache As clCache
    ''' <summary>
    ''' Column count of the last load. It also serves as the 1-based index of the last selected
    ''' field, ID, when SelectedItems reads keys.
    ''' </summary>
    Private iColCount As Int32 = 0
    ''' <summary>
    ''' Row count of the full list loaded by Trova. Zero means that list must be reloaded, so Filtra
    ''' and header clicks in find mode reset it.
    ''' </summary>
    Private iRowTOT As Int32 = 0
    ''' <summary>
    ''' Cached WHERE text. It is rebuilt by the WhereADD getter only while empty, which is why
    ''' buFind_Click clears it first.
    ''' </summary>
    Private sWhereADD As String = String.Empty
    ''' <summary>
    ''' Rows currently shown in the grid. CellValueNeeded and SelectionChanged treat indexes at or
    ''' above it as no data.
    ''' </summary>
    Private iRowCount As Int32 = 0
    Private boInit As Boolean = False
    Private iFilterMode As enGRDFilterMode

#Region "Eventi"
    Public Event eError(ByRef ex As Exception)
    Public Event eSelectionChange()
    Public Event eSelectionNone()
    Public Event eRowDoubleClick()
    Public Event eAggiornaRiepilogo(ByVal sCER As String, ByVal sRifiuto As String)
#End Region

#Region "Properties"

    ''' <summary>
    ''' Builds ORDER BY text from the sort glyphs of the grid columns, in column order, joined by
    ''' commas. The first three characters of each column name are dropped, so a column named xxxCER
    ''' sorted descending gives "CER DESC ". With no sorted column it falls back to CER ascending,
    ''' and in design mode it returns empty.
    ''' </summary>
    Public ReadOnly Property OrderBY() As String
        Get
            Dim sValue As String = String.Empty
            If Not BaseApp.DesignMode Then
                Dim sLocal As String
                'Gestisco l'ordinamento della griglia
                For Each grdColumn As DataGridViewColumn In grdList.Columns
                    sLocal = String.Empty
                    If grdColumn.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.Ascending Then
                        sLocal = grdColumn.Name.Substring(3) + " ASC "
                    ElseIf grdColumn.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.Descending Then
                        sLocal = grdColumn.Name.Substring(3) + " DESC "
                    End If
                    If Not String.IsNullOrEmpty(sLocal) Then
                        sValue = If(String.IsNullOrEmpty(sValue), sLocal, sValue + ", " + sLocal)
                    End If
                Next
                If String.IsNullOrEmpty(sValue) Then
                    sValue = " CER ASC "
                End If
            End If
            Return sValue
        End Get
    End Property

    ''' <summary>
    ''' Getter builds the WHERE text from the two text boxes only when the cached value is empty, so
    ''' later reads reuse it until buFind_Click clears it. A numeric code of exactly six characters
    ''' is matched exactly ("170101" gives CER = '170101'). A shorter or longer numeric code is used
    ''' as a prefix ("17" gives CER LIKE '17%'). Non-numeric code text is ignored.
    ''' </summary>
    Public Property WhereADD() As String
        Get
            If Not BaseApp.DesignMode And String.IsNullOrEmpty(sWhereADD) Then
                Dim sCI As String = txtCI.Text.Trim()
                ' Single quotes are doubled so that text containing an apostrophe stays a valid
                ' SQL string literal.
                Dim sDS As String = txtDS.Text.Trim().Replace("'", "''")
                If (Not String.IsNullOrEmpty(sCI)) AndAlso IsNumeric(sCI) Then
                    sWhereADD = If(sCI.Length = 6, " (CER = '" + sCI + "') ", " (CER LIKE '" + sCI + "%') ")
                End If
                If (Not String.IsNullOrEmpty(sDS)) Then
                    If String.IsNullOrEmpty(sWhereADD) Then
                        sWhereADD = " " + BaseApp.GetStringFormat("(Rifiuto LIKE '%{0}%')", sDS) + " "
                    Else
                        sWhereADD = sWhereADD + " " + "AND" + " " + BaseApp.GetStringFormat("(Rifiuto LIKE '%{0}%')", sDS) + " "
                    End If
                End If
                'Filtro di contesto
                If Not String.IsNullOrEmpty(sINUWhereADD) Then
                    If String.IsNullOrEmpty(sWhereADD) Then
                        sWhereADD = sINUWhereADD
                    Else
                        sWhereADD = sINUWhereADD + " AND ( " + sWhereADD + " ) "
                    End If
                End If
            End If
            Return sWhereADD
        End Get
        Set(ByVal Value As String)
            sWhereADD = Value
        End Set
    End Property

    Public ReadOnly Property RowCount() As Int32
        Get
            Return iRowCount
        End Get
    End Property

    ''' <summary>
    ''' Raw text of the code box. Setting it raises TextChanged, which re-evaluates whether the
    ''' search button is enabled.
    ''' </summary>
    Public Property CI() As String
        Get
            Return txtCI.Text
        End Get
        Set(ByVal Value As String)
            txtCI.Text = Value
        End Set
    End Property

#End Region

#Region "Public Method"


    ''' <summary>
    ''' Only sets the flag, so it returns True on every call and has no other effect.
    ''' </summary>
    Public Function Init() As Boolean
        If Not (boInit) Then
            boInit = True
        End If
        Return boInit
    End Function

    ''' <summary>
    ''' Unforced run: when the search button is disabled, that is, both boxes are blank, the grid is
    ''' emptied instead of queried.
    ''' </summary>
    Public Function Filtra() As Boolean
        Return Filtra(False)
    End Function

    '********************************************************************
    ' 
    ' Name      :   Filtra()
    ' Type      :   Function
    ' 
    ' Abstract  :   Filtra
    '
    '********************************************************************
    Public Function Filtra(ByVal boForza As Boolean) As Boolean
        ' Stays False when an SqlException is caught. Other exceptions are not caught here and
        ' reach the caller.
        Dim boReturn As Boolean = False
        Try
            ' Moves the current cell to the top before RowCount changes, so it is not left past
            ' the end of a shorter result.
            If iRowCount > 0 Then
                grdList.CurrentCell = grdList(0, 0)
            End If
            If buFind.Enabled Or boForza Then
                ' The full list cached for find mode is discarded, because the cache below is
                ' rebuilt with the filtered rows.
                iRowTOT = 0
                Dim SQLDataRetriever As New clSQLDataRetriever(BaseApp.Current.ConnectionMan.MyConnection.ConnectionString, sTable)
                With SQLDataRetriever
                    .SelectFields = sSelectFields
                    .WhereADD = WhereADD
                    .OrderBY = OrderBY
 
                    ' The retriever is configured before the cache is built, and RowCount and
                    ' Columns are read only afterwards, so they reflect this query.
                    memoryCache = New clCache(SQLDataRetriever, ROWSPERPAGE)
                    iRowCount = .RowCount
                    iColCount = .Columns.Count
                End With
            Else
                ' With nothing typed and no force, the grid shows zero rows rather than the whole
                ' table.
                iRowCount = 0
            End If
            grdList.RowCount = iRowCount
            pagFilter.Text = BaseApp.GetStringFormat("Risultati ricerca ({0})", iRowCount)
            grdList.Refresh()
            boReturn = True
        Catch ex As SqlException
            RaiseEvent eError(ex.GetBaseException)
        End Try
        Return boReturn
    End Function

    '********************************************************************
    ' 
    ' Name      :   Trova()
    ' Type      :   Function
    ' 
    ' Abstract  :   Trova
    '
    '********************************************************************
    Public Function Trova() As Boolean
        ' Loads the full list (context condition only) when it is not already cached, then
        ' searches the database for the first row after the current one that matches WhereADD and
        ' makes it current. Repeated calls therefore step through the matches in grid order.
        Dim boReturn As Boolean = False
        Dim iPK As Int32 = 0
        Dim iIDX As Int32 = 0
        Dim sSQL As String = String.Empty
        ' ID is always appended as the last sort key, so rows that tie on the grid's sort columns
        ' get a fixed position.
        Dim sOrderBY As String = " ID ASC "
        Dim sOB As String = String.Empty
        Try
            If iRowTOT = 0 Then
                Dim SQLDataRetriever As New clSQLDataRetriever(BaseApp.Current.ConnectionMan.MyConnection.ConnectionString, sTable)
                With SQLDataRetriever
                    .SelectFields = sSelectFields
                    .WhereADD = sINUWhereADD
                    .OrderBY = OrderBY
 
                    memoryCache = New clCache(SQLDataRetriever, ROWSPERPAGE)
                    iRowTOT = .RowCount
                    iColCount = .Columns.Count
                End With
            End If
            ' The grid always shows the full count in find mode, even after a filter-mode run had
            ' shortened it.
            iRowCount = iRowTOT
            grdList.RowCount = iRowCount
            grdList.Refresh()
            If (iRowTOT > 0) AndAlso buFind.Enabled Then
                'Cerco la riga corrente 
                iPK = If(grdList.CurrentCell Is Nothing, 0, grdList.CurrentCell.RowIndex + 1)
                sOB = OrderBY.Trim()
                If Not String.IsNullOrEmpty(sOB) Then
                    sOrderBY = sOB + " , " + sOrderBY
                End If
                'Cerco l'indice della riga con la PK successiva a quella corrente
                sSQL = "SELECT TOP 1 RowNum " +
                       "FROM (SELECT ROW_NUMBER() OVER (ORDER BY " + sOrderBY + ") AS RowNUM, " + sSelectFields + " , Stato FROM CER " +
                       ") AS CER " +
                       "WHERE RowNum > " + CStr(iPK) + If(String.IsNullOrEmpty(WhereADD), " ", " AND " + WhereADD) + " ORDER BY " + sOrderBY
                Using objConnection As New SqlConnection(BaseApp.Current.ConnectionMan.MyConnection.ConnectionString)
                    objConnection.Open()
                    If objConnection.State = ConnectionState.Open Then
                        Using objCommand As New SqlCommand(sSQL, objConnection)
                            ' A returned RowNum of 9 gives grid index 8. When nothing matches,
                            ' ExecuteScalar returns Nothing, CInt turns that into 0, and the index
                            ' becomes -1.
                            iIDX = CInt(objCommand.ExecuteScalar()) - 1
                        End Using
                        objConnection.Close()
                    End If
                End Using
                ' A missing match is sent back to the first row instead of leaving the selection
                ' unchanged.
                If iIDX < 0 Then
                    iIDX = 0
                End If
                If (iIDX >= 0) And (iIDX <= iRowCount) Then
                    grdList.CurrentCell = grdList(0, iIDX)
                End If
            End If
            boReturn = True
        Catch ex As SqlException
            RaiseEvent eError(ex.GetBaseException)
        End Try
        Return boReturn
    End Function

    '********************************************************************
    ' 
    ' Name      :   Copia()
    ' Type      :   Function
    ' 
    ' Abstract  :   Esegue il copia 
    '
    '********************************************************************
    Public Function Copia() As Boolean
        ' Temporarily switches to header-inclusive multi-selection of every cell so the whole list
        ' is copied. GetClipboardContent reads each cell, so every value comes through
        ' CellValueNeeded and the cache.
        grdList.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        grdList.MultiSelect = True
        ' The current row is remembered before SelectAll so single selection can be restored on it
        ' afterwards.
        Dim ind As Integer = If(grdList.CurrentCell Is Nothing, -1, grdList.CurrentCell.RowIndex)
        grdList.SelectAll()
        System.Windows.Forms.Clipboard.SetDataObject(grdList.GetClipboardContent(), False)
        grdList.MultiSelect = False
        grdList.CurrentCell = If(ind < 0, Nothing, grdList(0, ind))
        Return True
    End Function

    '********************************************************************
    ' 
    ' Name      :   SelectedItems
    ' Type      :   Function
    ' 
    ' Abstract  :   
    '
    '********************************************************************
    Public Function SelectedItems() As IList(Of Int32)
        ' Returns the ID (last cached field) of each selected row when multi-selection is on,
        ' otherwise of the current row. The list is empty when no data is loaded or no row is
        ' selected. Errors are logged, and whatever was collected is returned.
        Dim objList As New List(Of Int32)
        Try
            If Not (memoryCache Is Nothing) AndAlso iColCount > 0 AndAlso grdList.SelectedRows.Count > 0 Then
                If (grdList.MultiSelect) Then
                    For Each dtrRow As DataGridViewRow In grdList.SelectedRows
                        objList.Add(CInt(memoryCache.RetrieveElement(dtrRow.Index, iColCount)))
                    Next
                Else
                    objList.Add(CInt(memoryCache.RetrieveElement(grdList.CurrentCell.RowIndex, iColCount)))
                End If
            End If
        Catch ex As Exception
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
        Return objList
    End Function

#End Region

#Region "Private Method"

    '********************************************************************
    ' 
    ' Name      :   priSetToolTip()
    ' Type      :   Sub
    ' 
    ' Abstract  :   Forza l'impostazione dei tooltips
    '
    '********************************************************************
    Private Sub priSetToolTip(ByRef obj As Control, ByVal iIcon As ToolTipIcon, ByVal sTitle As String, ByVal sText As String)
        ' A new ToolTip is created on each call with the given icon, title and text, and shown
        ' even when the form is inactive.
        If Not (obj Is Nothing) Then
            With New System.Windows.Forms.ToolTip()
                .IsBalloon = False
                .ToolTipIcon = iIcon
                .UseAnimation = True
                .UseFading = True
                .ShowAlways = True
                .ToolTipTitle = sTitle
                .SetToolTip(obj, sText)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shows a warning tooltip on the disabled search button. The wording depends on the mode,
    ''' telling that a code fragment or waste name is needed.
    ''' </summary>
    Private Sub priUPDTipButton()
        If Not buFind.Enabled Then
            Select Case FilterMode
                Case enGRDFilterMode.enFilter
                    priSetToolTip(CType(buFind, Control), ToolTipIcon.Warning, BaseApp.GetString("Attenzione"), BaseApp.GetString("Il filtro può essere applicato solo se sono presenti una parte del codice CER o della denominazione del rifiuto"))
                Case enGRDFilterMode.enFind
                    priSetToolTip(CType(buFind, Control), ToolTipIcon.Warning, BaseApp.GetString("Attenzione"), BaseApp.GetString("La ricerca è disponibile solo se sono presenti una parte del codice CER o della denominazione del rifiuto"))
            End Select
        End If
    End Sub

#End Region

#Region "Private Properties"

    '********************************************************************
    ' 
    ' Name      :   FilterMode()
    ' Type      :   Property
    ' 
    ' Abstract  :   
    '
    '********************************************************************
    Private Property FilterMode() As enGRDFilterMode
        Get
            ' Setting the mode selects the matching tab, which is where the query for that mode
            ' runs when the tab control raises SelectedTabChanged.
            Return iFilterMode
        End Get
        Set(ByVal Value As enGRDFilterMode)
            iFilterMode = Value
            If iFilterMode = enGRDFilterMode.enFilter Then
                tabFiltro.SelectedTab = pagFilter
            Else
                tabFiltro.SelectedTab = pagFind
            End If
        End Set
    End Property

#End Region

#Region "Event Handles"

    ''' <summary>
    ''' Runs the query for the newly selected tab, then updates the mode and the button's caption
    ''' and image. The field is set directly, not through FilterMode, so the tab is not selected a
    ''' second time.
    ''' </summary>
    Private Sub tabFiltro_SelectedTabChanged(ByVal sender As Object, ByVal e As SelectedTabChangedEventArgs) Handles tabFiltro.SelectedTabChanged
        If Not BaseApp.DesignMode Then
            If tabFiltro.SelectedTab Is pagFilter Then
                Filtra()
                iFilterMode = enGRDFilterMode.enFilter
                buFind.Text = BaseApp.GetString("&Filtra")
                buFind.Image = My.Resources.tbrFilter
            Else
                Trova()
                iFilterMode = enGRDFilterMode.enFind
                buFind.Text = BaseApp.GetString("&Trova")
                buFind.Image = My.Resources.tbrFind
            End If
        End If
    End Sub

    '********************************************************************
    ' 
    ' Name      :   buFind_Click()
    ' Type      :   Sub
    ' 
    ' Abstract  :   
    ' Paramenti :   sender AS Object
    ' Paramenti :   e AS EventArgs
    '
    '********************************************************************
    Private Sub buFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buFind.Click
        ' Reimposto il filtro Predefinito
        WhereADD = String.Empty

        ' The mode decides whether the click narrows the list or jumps to the next match. The
        ' WHERE text was cleared just above, so it is rebuilt from the current boxes.
        If FilterMode = enGRDFilterMode.enFilter Then
            Filtra()
        Else
            Trova()
        End If
    End Sub

    '********************************************************************
    ' 
    ' Name      :   grdList_CellValueNeeded()
    ' Type      :   Sub
    ' 
    ' Abstract  :   Evento su gestione Page
    ' Paramenti :   sender AS Object
    ' Paramenti :   e AS DataGridViewCellValueEventArgs
    '
    '********************************************************************
    Private Sub grdList_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles grdList.CellValueNeeded
        ' Supplies each cell on demand from the cache. The grid column index is shifted by one
        ' because the cache fields are 1-based (grid column 0 reads field 1, CER). Nothing, or any
        ' exception, shows as an empty cell.
        Dim objData As Object
        Try
            If iRowCount > 0 AndAlso Not (memoryCache Is Nothing) Then
                objData = memoryCache.RetrieveElement(e.RowIndex, e.ColumnIndex + 1)
                If objData Is Nothing Then
                    objData = String.Empty
                End If
                e.Value = objData
            End If
        Catch ex As Exception
            e.Value = String.Empty
        End Try
    End Sub

    '********************************************************************
    ' 
    ' Name      :   grdList_ColumnHeaderMouseClick()
    ' Type      :   Sub
    ' 
    ' Abstract  :   Evento di ordinamento della Lista
    ' Paramenti :   sender AS Object
    ' Paramenti :   e AS DataGridViewCellMouseEventArgs
    '
    '********************************************************************
    Private Sub grdList_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdList.ColumnHeaderMouseClick
        ' Each click cycles the column through None, ascending and descending, shown in bold while
        ' active. Other columns keep their sort, so OrderBY can combine several columns.
        Dim objColumnHeader As DataGridViewColumnHeaderCell = grdList.Columns(e.ColumnIndex).HeaderCell
        Select Case objColumnHeader.SortGlyphDirection
            Case System.Windows.Forms.SortOrder.Ascending
                objColumnHeader.SortGlyphDirection = System.Windows.Forms.SortOrder.Descending
                objColumnHeader.Style.Font = New Font(grdList.DefaultCellStyle.Font, FontStyle.Bold)
            Case System.Windows.Forms.SortOrder.Descending
                objColumnHeader.SortGlyphDirection = System.Windows.Forms.SortOrder.None
                objColumnHeader.Style.Font = New Font(grdList.DefaultCellStyle.Font, FontStyle.Regular)
            Case System.Windows.Forms.SortOrder.None
                objColumnHeader.SortGlyphDirection = System.Windows.Forms.SortOrder.Ascending
                objColumnHeader.Style.Font = New Font(grdList.DefaultCellStyle.Font, FontStyle.Bold)
        End Select
        ' The list is reloaded so the database applies the new order. In find mode the cached full
        ' list is dropped first, otherwise Trova would keep the old order.
        If FilterMode = enGRDFilterMode.enFilter Then
            Filtra()
        Else
            iRowTOT = 0
            Trova()
        End If
        ' The selection is cleared because row positions are no longer valid after the reorder.
        grdList.CurrentCell = Nothing
        objColumnHeader = Nothing
    End Sub

    '********************************************************************
    ' 
    ' Name      :   grdList_SelectionChanged()
    ' Type      :   Sub
    ' 
    ' Abstract  :   
    ' Paramenti :   sender AS Object
    ' Paramenti :   e AS EventArgs
    '
    '********************************************************************
    Private Sub grdList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdList.SelectionChanged
        Dim vaList(1) As String
        Dim iPK As Int32 = -1

        ' Always raised first, whatever follows.
        RaiseEvent eSelectionChange()
        If Not grdList.CurrentCell Is Nothing Then
            iPK = grdList.CurrentCell.RowIndex
            If iPK >= 0 And iPK < iRowCount Then
                ' Fields 1 and 4 of the cached row are CER and Rifiuto in the select list, and
                ' they are passed to listeners for the summary.
                vaList(0) = memoryCache.RetrieveElement(iPK, 1).ToString()
                vaList(1) = memoryCache.RetrieveElement(iPK, 4).ToString()
                RaiseEvent eAggiornaRiepilogo(vaList(0), vaList(1))
            Else
                RaiseEvent eSelectionNone()
            End If
        Else
            RaiseEvent eSelectionNone()
        End If
    End Sub

    '********************************************************************
    ' 
    ' Name      :   txtCI_GotFocus()
    ' Type      :   Sub
    ' 
    ' Abstract  :   
    ' Paramenti :   sender AS Object
    ' Paramenti :   e AS EventArgs
    '
    '********************************************************************
    Private Sub txtCI_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCI.GotFocus
        ' Picks the resource key to pass to Indicate from whether the other box is empty and the
        ' current mode, then shows the search button as the default button while the box has
        ' focus.
        If String.IsNullOrEmpty(txtDS.Text) Then
            If iFilterMode = enGRDFilterMode.enFilter Then
                BaseApp.Current.Indicate("RTF_ucgrdONU_txtCI_GotFocus1")
            Else
                BaseApp.Current.Indicate("RTF_ucgrdONU_txtCI_GotFocus2")
            End If
        Else
            If iFilterMode = enGRDFilterMode.enFilter Then
                BaseApp.Current.Indicate("RTF_ucgrdONU_txt_GotFocus1")
            Else
                BaseApp.Current.Indicate("RTF_ucgrdONU_txt_GotFocus2")
            End If
        End If
        buFind.NotifyDefault(True)
    End Sub

    '********************************************************************
    ' 
    ' Name      :   txtDS_GotFocus()
    ' Type      :   Sub
    ' 
    ' Abstract  :   
    ' Paramenti :   sender AS Object
    ' Paramenti :   e AS EventArgs
    '
    '********************************************************************
    Private Sub txtDS_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS.GotFocus
        ' Mirrors txtCI_GotFocus, checking the code box instead.
        If String.IsNullOrEmpty(txtCI.Text) Then
            If iFilterMode = enGRDFilterMode.enFilter Then
                BaseApp.Current.Indicate("RTF_ucgrdONU_txtDS_GotFocus1")
            Else
                BaseApp.Current.Indicate("RTF_ucgrdONU_txtDS_GotFocus2")
            End If
        Else
            If iFilterMode = enGRDFilterMode.enFilter Then
                BaseApp.Current.Indicate("RTF_ucgrdONU_txt_GotFocus1")
            Else
                BaseApp.Current.Indicate("RTF_ucgrdONU_txt_GotFocus2")
            End If
        End If
        buFind.NotifyDefault(True)
    End Sub


    ''' <summary>
    ''' Enter in either box acts like a button click, but only while the button is enabled.
    ''' </summary>
    Private Sub txt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCI.KeyUp, txtDS.KeyUp
        If buFind.Enabled AndAlso e.KeyCode = Keys.Enter Then
            buFind_Click(sender, e)
        End If
    End Sub

    '********************************************************************
    ' 
    ' Name      :   txt_LostFocus()
    ' Type      :   Sub
    ' 
    ' Abstract  :   
    ' Paramenti :   sender AS Object
    ' Paramenti :   e AS EventArgs
    '
    '********************************************************************
    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCI.LostFocus, txtDS.LostFocus
        ' Removes the default-button look shown while a text box had focus.
        buFind.NotifyDefault(False)
    End Sub

    '********************************************************************
    ' 
    ' Name      :   txt_TextChanged()
    ' Type      :   Sub
    ' 
    ' Abstract  :   
    ' Paramenti :   sender AS Object
    ' Paramenti :   e AS EventArgs
    '
    '********************************************************************
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCI.TextChanged, txtDS.TextChanged
        ' The button is enabled when either box holds non-blank text. Filtra also relies on this
        ' flag to decide whether to query at all.
        buFind.Enabled = (Not String.IsNullOrEmpty(txtDS.Text.Trim()) OrElse Not String.IsNullOrEmpty(txtCI.Text.Trim()))
    End Sub

#End Region

    ''' <summary>
    ''' Marks the first column as sorted ascending before any query, so OrderBY starts from that
    ''' column. The font fix is skipped in the designer.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        grdList.Columns(0).HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.Ascending
        If Not BaseApp.DesignMode Then
            BaseApp.FixDefaultFont(Controls)
        End If
    End Sub

End Class
End Namespace
