Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Imports Jallavik.Framework.App
Imports Jallavik.Framework.Data.Sql
Imports Jallavik.Framework.UI.Tabs

Namespace UI

'**************************************************************************************
' Name          :   ucgrdONU
' Description   :   Griglia elenco ONU (tabella A dell'ADR)
'**************************************************************************************
Public Class ucgrdONU
    'Int32 DefaultCostant
    Private Enum enGRDFilterMode
        enFilter = 0
        enFind = 1
    End Enum
    ''' <summary>
    ''' Page size handed to clCache for each block of rows it loads.
    ''' </summary>
    Private Const ROWSPERPAGE As Int32 = 64
    ''' <summary>
    ''' Fields read for each row: the 24 values of eAggiornaRiepilogo in its order, then the key ID, so
    ''' cache column n (1-based) is field n and ID is the last one.
    ''' </summary>
    Private Shared ReadOnly vaFields() As String = {"Divieto", "ONU", "ONUDS", "Classe", "GI", "Kemler",
        "CodiceRestrizioneGalleria", "CodiceClassificazione", "DisposizioniSpeciali", "QTALimitate", "QTAEsenti",
        "ImballaggioIstruzioni", "ImballaggioDisposizioniSpeciali", "ImballaggioDisposizioniInComune",
        "CisterneIstruzioni", "CisterneDisposizioniSpeciali", "CisterneADRCodice", "CisterneADRDisposizioniSpeciali",
        "VeicoliTrasportoInCisterna", "DisposizioniSpecialiColli", "DisposizioniSpecialiRinfusa",
        "DisposizioniSpecialiCaricoScarico", "DisposizioniSpecialiEsercizio", "Description", "ID"}
    'Variables 
    Private sSelectFields As String = " " + String.Join(", ", vaFields) + " "
    Private sTable As String = "ONU"
    ''' <summary>
    ''' The name shown and searched: the Italian ONUDS, or the English Description in any other language.
    ''' </summary>
    Private sDSField As String = If(String.IsNullOrEmpty(BaseApp.Localisation) OrElse BaseApp.Localisation = "it", "ONUDS", "Description")
    Private memoryCache As clCache
    Private iColCount As Int32 = 0
    ''' <summary>
    ''' Row count of the full Find list; 0 means it is not loaded.
    ''' </summary>
    Private iRowTOT As Int32 = 0
    Private sWhereADD As String = String.Empty
    ''' <summary>
    ''' The values of @CI and @DS, the typed number and name, taken when WhereADD builds its clause.
    ''' </summary>
    Private dicWhereValues As New Dictionary(Of String, Object)
    ''' <summary>
    ''' Rows currently shown in the virtual grid, in either mode.
    ''' </summary>
    Private iRowCount As Int32 = 0
    Private boInit As Boolean = False
    Private iFilterMode As enGRDFilterMode
    Private sEmptyMessage As String

#Region "Eventi"
    Public Event eError(ByRef ex As Exception)
    Public Event eSelectionChange()
    Public Event eSelectionNone()
    Public Event eRowDoubleClick()
    Public Event eAggiornaRiepilogo(ByVal sDivieto As String, ByVal sONU As String, ByVal sONUDS As String, ByVal sClasse As String, ByVal sGI As String, ByVal sKemler As String, ByVal sGalleria As String, ByVal sClassificazione As String, ByVal sDisposizioni As String, ByVal sQtaLimitate As String, ByVal sQtaEsenti As String, ByVal sImballaggioIstruzioni As String, ByVal sImballaggioDisposizioniSpeciali As String, ByVal sImballaggioDisposizioniInComune As String, ByVal sCisterneIstruzioni As String, ByVal sCisterneDisposizioniSpeciali As String, ByVal sCisterneADRCodice As String, ByVal sCisterneADRDisposizioniSpeciali As String, ByVal sVeicoliTrasportoInCisterna As String, ByVal sDisposizioniSpecialiColli As String, ByVal sDisposizioniSpecialiRinfusa As String, ByVal sDisposizioniSpecialiCaricoScarico As String, ByVal sDisposizioniSpecialiEsercizio As String, ByVal sDescription As String)
#End Region

#Region "Properties"

    Public ReadOnly Property OrderBY() As String
        Get
            Dim sValue As String = String.Empty
            If Not BaseApp.DesignMode Then
                Dim sLocal As String
                'Gestisco l'ordinamento della griglia
                For Each grdColumn As DataGridViewColumn In grdList.Columns
                    sLocal = String.Empty
                    If grdColumn.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.Ascending Then
                        sLocal = priField(grdColumn) + " ASC "
                    ElseIf grdColumn.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.Descending Then
                        sLocal = priField(grdColumn) + " DESC "
                    End If
                    If Not String.IsNullOrEmpty(sLocal) Then
                        ' Every sorted column contributes, in grid column order, e.g. "ONU ASC ,
                        ' Classe DESC".
                        sValue = If(String.IsNullOrEmpty(sValue), sLocal, sValue + ", " + sLocal)
                    End If
                Next
                ' With no sort glyph set, the list falls back to number order.
                If String.IsNullOrEmpty(sValue) Then
                    sValue = " ONU ASC "
                End If
            End If
            Return sValue
        End Get
    End Property

    Public Property WhereADD() As String
        Get
            ' The clause is built once and cached; it is rebuilt only after the setter clears it,
            ' as the Find button and CI do. A clause set from outside (e.g. " ID = 12") is used as
            ' given.
            If Not BaseApp.DesignMode And String.IsNullOrEmpty(sWhereADD) Then
                Dim sCI As String = txtCI.Text.Trim()
                Dim sDS As String = txtDS.Text.Trim()
                ' Exactly four digits match one UN number; fewer are a prefix, e.g. "19" becomes
                ' ONU LIKE @CI with @CI = '19%'.
                dicWhereValues = New Dictionary(Of String, Object) From {{"@CI", If(sCI.Length = 4, sCI, sCI + "%")}, {"@DS", "%" + sDS + "%"}}
                ' A number that is not numeric is ignored entirely.
                If (Not String.IsNullOrEmpty(sCI)) AndAlso IsNumeric(sCI) Then
                    sWhereADD = If(sCI.Length = 4, " (ONU = @CI) ", " (ONU LIKE @CI) ")
                End If
                If (Not String.IsNullOrEmpty(sDS)) Then
                    If String.IsNullOrEmpty(sWhereADD) Then
                        sWhereADD = " (" + sDSField + " LIKE @DS) "
                    Else
                        sWhereADD = sWhereADD + " " + "AND" + " (" + sDSField + " LIKE @DS) "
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

    Public Property CI() As String
        Get
            Return txtCI.Text
        End Get
        Set(ByVal Value As String)
            txtCI.Text = Value
            ' The next Filtra searches this number, not a clause set earlier.
            sWhereADD = String.Empty
        End Set
    End Property

    ''' <summary>
    ''' Text written in the grid while it lists no row; nothing when empty.
    ''' </summary>
    Public Property EmptyMessage() As String
        Get
            Return sEmptyMessage
        End Get
        Set(ByVal Value As String)
            sEmptyMessage = Value
            grdList.Invalidate()
        End Set
    End Property

#End Region

#Region "Public Method"


    Public Function Init() As Boolean
        ' This only records that initialisation happened; nothing is loaded here.
        If Not (boInit) Then
            boInit = True
        End If
        Return boInit
    End Function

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
        Dim boReturn As Boolean = False
        Try
            If iRowCount > 0 Then
                grdList.CurrentCell = grdList(0, 0)
            End If
            ' With both boxes blank and no force, the list is emptied rather than showing every
            ' substance.
            If buFind.Enabled Or boForza Then
                ' Clearing iRowTOT forces the next Trova to reload the full list instead of
                ' showing this filtered one.
                iRowTOT = 0
                Dim SQLDataRetriever As New clSQLDataRetriever(BaseApp.Current.ConnectionMan.MyConnection.ConnectionString, sTable)
                With SQLDataRetriever
                    .SelectFields = sSelectFields
                    .WhereADD = WhereADD
                    .Parameters = dicWhereValues
                    .OrderBY = OrderBY
                    .OrderColumn = "ID"

                    memoryCache = New clCache(SQLDataRetriever, ROWSPERPAGE)
                    iRowCount = .RowCount
                    iColCount = .Columns.Count
                End With
            Else
                iRowCount = 0
            End If
            grdList.RowCount = iRowCount
            ' The tab caption carries the number of matching rows.
            pagFilter.Text = BaseApp.GetStringFormat("Risultati ricerca ({0})", iRowCount)
            grdList.Refresh()
            ' The current row may keep its index over new data without a selection change, so the
            ' host is told about the row now shown there.
            grdList_SelectionChanged(grdList, EventArgs.Empty)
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
        Dim boReturn As Boolean = False
        Dim iPK As Int32 = 0
        Dim iIDX As Int32 = 0
        Dim sSQL As String = String.Empty
        Dim sOrderBY As String = " ID ASC "
        Dim sOB As String = String.Empty
        Dim boReload As Boolean = False
        Try
            ' Find mode shows the whole list; it is loaded once and reused until iRowTOT is reset
            ' to 0.
            If iRowTOT = 0 Then
                Dim SQLDataRetriever As New clSQLDataRetriever(BaseApp.Current.ConnectionMan.MyConnection.ConnectionString, sTable)
                With SQLDataRetriever
                    .SelectFields = sSelectFields
                    .OrderBY = OrderBY
                    .OrderColumn = "ID"

                    memoryCache = New clCache(SQLDataRetriever, ROWSPERPAGE)
                    iRowTOT = .RowCount
                    iColCount = .Columns.Count
                End With
                boReload = True
            End If
            iRowCount = iRowTOT
            grdList.RowCount = iRowCount
            grdList.Refresh()
            If boReload Then
                grdList_SelectionChanged(grdList, EventArgs.Empty)
            End If
            If (iRowTOT > 0) AndAlso buFind.Enabled AndAlso Not String.IsNullOrEmpty(WhereADD) Then
                'Cerco la riga corrente 
                iPK = If(grdList.CurrentCell Is Nothing, 0, grdList.CurrentCell.RowIndex + 1)
                sOB = OrderBY.Trim()
                If Not String.IsNullOrEmpty(sOB) Then
                    ' ID is appended as a last key, as in the list, so rows that tie on the sort
                    ' columns number the same way.
                    sOrderBY = sOB + " , " + sOrderBY
                End If
                'Cerco l'indice della prima riga successiva alla corrente che soddisfa il filtro
                sSQL = "SELECT TOP 1 RowNum " +
                       "FROM (SELECT ROW_NUMBER() OVER (ORDER BY " + sOrderBY + ") AS RowNum, " + sSelectFields + " FROM ONU " +
                       ") AS ONU " +
                       "WHERE RowNum > @RowNum AND " + WhereADD + " ORDER BY RowNum"
                Using objConnection As New SqlConnection(BaseApp.Current.ConnectionMan.MyConnection.ConnectionString)
                    objConnection.Open()
                    If objConnection.State = ConnectionState.Open Then
                        Using objCommand As New SqlCommand(sSQL, objConnection)
                            objCommand.Parameters.Add("@RowNum", SqlDbType.Int).Value = iPK
                            For Each kvpValue As KeyValuePair(Of String, Object) In dicWhereValues
                                objCommand.Parameters.AddWithValue(kvpValue.Key, kvpValue.Value)
                            Next
                            ' ROW_NUMBER is 1-based while grid rows are 0-based, hence the minus
                            ' one. With no later match the scalar is Nothing and the result is -1.
                            iIDX = CInt(objCommand.ExecuteScalar()) - 1
                        End Using
                        objConnection.Close()
                    End If
                End Using
                ' When nothing matches after the current row, the selection goes back to the first
                ' row.
                If iIDX < 0 Then
                    iIDX = 0
                End If
                If (iIDX >= 0) And (iIDX < iRowCount) Then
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
        ' The copied text starts with the column headers.
        grdList.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        ' Multi-select is switched on only for the copy so every row can be selected, then
        ' switched back and the previous row restored.
        grdList.MultiSelect = True
        Dim ind As Integer = If(grdList.CurrentCell Is Nothing, -1, grdList.CurrentCell.RowIndex)
        grdList.SelectAll()
        ' Passing False means the clipboard data does not outlive the application.
        System.Windows.Forms.Clipboard.SetDataObject(grdList.GetClipboardContent(), False)
        grdList.MultiSelect = False
        If ind >= 0 Then
            grdList.CurrentCell = grdList(0, ind)
        Else
            grdList.CurrentCell = Nothing
        End If
        Return True
    End Function

    '********************************************************************
    ' 
    ' Name      :   SelectedItems
    ' Type      :   Function
    ' 
    ' Abstract  :   ID ONU delle righe selezionate
    '
    '********************************************************************
    Public Function SelectedItems() As IList(Of Int32)
        Dim objList As New List(Of Int32)
        Try
            If Not (memoryCache Is Nothing) AndAlso iColCount > 0 AndAlso grdList.SelectedRows.Count > 0 Then
                If (grdList.MultiSelect) Then
                    For Each dtrRow As DataGridViewRow In grdList.SelectedRows
                        ' Column iColCount is the last selected field, ID.
                        objList.Add(CInt(memoryCache.RetrieveElement(dtrRow.Index, iColCount)))
                    Next
                Else
                    objList.Add(CInt(memoryCache.RetrieveElement(grdList.CurrentCell.RowIndex, iColCount)))
                End If
            End If
        Catch ex As Exception
            ' Any failure is logged and an empty or partial list is returned instead of throwing.
            BaseApp.Current.GlobalLogger.Append(ex)
        End Try
        Return objList
    End Function

#End Region

#Region "Private Method"

    '********************************************************************
    ' 
    ' Name      :   priField()
    ' Type      :   Function
    ' 
    ' Abstract  :   Campo del database mostrato da una colonna della griglia
    '
    '********************************************************************
    Private Function priField(ByVal grdColumn As DataGridViewColumn) As String
        ' The column name minus its prefix "col" is the field, e.g. "colClasse" gives "Classe";
        ' the name column shows the field of the current language.
        Dim sField As String = grdColumn.Name.Substring(3)
        Return If(sField = "ONUDS", sDSField, sField)
    End Function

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
            Return iFilterMode
        End Get
        Set(ByVal Value As enGRDFilterMode)
            iFilterMode = Value
            If iFilterMode = enGRDFilterMode.enFilter Then
                ' Selecting a tab goes through the tab strip, not through the handler below.
                tabFiltro.SelectedTab = pagFilter
            Else
                tabFiltro.SelectedTab = pagFind
            End If
        End Set
    End Property

#End Region

#Region "Event Handles"

    Private Sub tabFiltro_SelectedTabChanged(ByVal sender As Object, ByVal e As SelectedTabChangedEventArgs) Handles tabFiltro.SelectedTabChanged
        If Not BaseApp.DesignMode Then
            ' Filter is run without force, so returning to this tab with blank boxes empties the
            ' list; Find shows the full list.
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
        Dim objData As Object
        Try
            If iRowCount > 0 AndAlso Not (memoryCache Is Nothing) Then
                ' Each grid column reads the cache column of its field (fields are 1-based).
                objData = memoryCache.RetrieveElement(e.RowIndex, Array.IndexOf(vaFields, priField(grdList.Columns(e.ColumnIndex))) + 1)
                If objData Is Nothing Then
                    objData = String.Empty
                End If
                e.Value = objData
            End If
        Catch ex As Exception
            ' A row that cannot be fetched shows blank cells instead of interrupting the paint.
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
        Dim objColumnHeader As DataGridViewColumnHeaderCell = grdList.Columns(e.ColumnIndex).HeaderCell
        ' A click cycles the column Ascending, Descending, None and back, and leaves other
        ' columns' sort in place.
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
        If FilterMode = enGRDFilterMode.enFilter Then
            Filtra()
        Else
            ' The full list is cached in the old order, so it is dropped to reload with the new
            ' ORDER BY.
            iRowTOT = 0
            Trova()
        End If
        ' The reload leaves no row selected, so hosts receive eSelectionNone.
        grdList.CurrentCell = Nothing
        objColumnHeader = Nothing
    End Sub

    Private Sub grdList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdList.CellDoubleClick
        If e.RowIndex >= 0 Then
            RaiseEvent eRowDoubleClick()
        End If
    End Sub

    '********************************************************************
    ' 
    ' Name      :   grdList_Paint()
    ' Type      :   Sub
    ' 
    ' Abstract  :   Scrive EmptyMessage nella griglia vuota
    '
    '********************************************************************
    Private Sub grdList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles grdList.Paint
        If iRowCount = 0 AndAlso Not String.IsNullOrEmpty(sEmptyMessage) Then
            Dim rc As Rectangle = grdList.ClientRectangle
            rc.Y += grdList.ColumnHeadersHeight
            rc.Height -= grdList.ColumnHeadersHeight
            rc.Inflate(-8, -8)
            TextRenderer.DrawText(e.Graphics, sEmptyMessage, grdList.Font, rc, SystemColors.GrayText,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End If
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
        Dim vaList(23) As String
        Dim iPK As Int32 = -1

        ' Hosts always get eSelectionChange first, then either the summary values or
        ' eSelectionNone.
        RaiseEvent eSelectionChange()
        If Not grdList.CurrentCell Is Nothing Then
            iPK = grdList.CurrentCell.RowIndex
            ' The index is checked against the loaded row count because the cache holds only those
            ' rows.
            If iPK >= 0 And iPK < iRowCount Then
                ' Cache columns 1 to 24 are the values in the order of the event, the name (2)
                ' that of the current language; NULL gives "".
                For i As Int32 = 0 To 23
                    vaList(i) = Convert.ToString(memoryCache.RetrieveElement(iPK, If(i = 2, Array.IndexOf(vaFields, sDSField), i) + 1))
                Next
                RaiseEvent eAggiornaRiepilogo(vaList(0), vaList(1), vaList(2), vaList(3), vaList(4), vaList(5), vaList(6), vaList(7), vaList(8), vaList(9), vaList(10), vaList(11), vaList(12), vaList(13), vaList(14), vaList(15), vaList(16), vaList(17), vaList(18), vaList(19), vaList(20), vaList(21), vaList(22), vaList(23))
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
        ' The button is drawn as the default one while a box has focus; txt_LostFocus undoes this.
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


    Private Sub txt_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCI.KeyUp, txtDS.KeyUp
        ' Enter runs the same path as a click, including resetting the cached WHERE clause.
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
        ' The Find button, and Enter in the boxes, are enabled only when at least one box holds
        ' non-blank text.
        buFind.Enabled = (Not String.IsNullOrEmpty(txtDS.Text.Trim()) OrElse Not String.IsNullOrEmpty(txtCI.Text.Trim()))
    End Sub

#End Region

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        grdList.Columns(0).HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.Ascending
        ' The number column's initial glyph matches the "ONU ASC" fallback, so the first load is in
        ' number order either way.
        If Not BaseApp.DesignMode Then
            BaseApp.FixDefaultFont(Controls)
        End If
    End Sub

End Class
End Namespace
