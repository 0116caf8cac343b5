' Implements the main MDI window's data commands (database backup and restore, XML export and
' import), the working-company indicator, search dispatch, and the wiring done when the window
' loads and closes. Backup and restore run only after an event display returns Yes, and they close
' every MDI child first. Export loads six tables into an adrfuDataSet and writes them as XML with
' schema. Import reads that XML back, merges rows into five tables by GUID, and then writes them
' in a fixed order. Load subscribes to application and updater events that FormClosing later
' removes, and it builds the "mnuSearchIn" menu items that Search reads to build its filter.
Imports Jallavik.Framework.Core
Imports Jallavik.Framework.App
Imports Jallavik.Framework.UI
Imports Guifreaks.Common
Imports System.Windows
Imports Jallavik.Framework.Kernel
Imports Jallavik.Framework.Core.Log
Imports Jallavik.Framework.Data.Sql
Imports Jallavik.Framework.UI.Menu
Imports Jallavik.Framework.Net
Imports Jallavik.Framework.Wasabi
Imports Jallavik.Framework.Nduja
Imports Jallavik.ADR.Datasets

Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form
    Implements IAppWinIndication

    ''' <summary>
    ''' Proceeds only when the display for event 139 returns Yes. It returns True on every path that
    ''' throws no exception, including a No answer, a cancelled dialog, and a
    ''' DeprecatedBackupDatabase result of False, which only skips the event 141 message. False
    ''' comes only from the Catch block. A non-empty sNomeFile skips the save dialog and is used as
    ''' given.
    ''' </summary>
    Public Function BackupDB(ByVal sNomeFile As String) As Boolean Implements IAppWinIndication.BackupDB
        Try
            BaseApp.Current.EventMan.Generate(139)
            If BaseApp.Current.EventMan.Display = enMsgBoxResult.Yes Then
                'Close all MDI windows.
                For Each frmTemp As Form In MdiChildren
                    ' Each open child gets Close before any database work starts, so no child form
                    ' works on the data during the backup.
                    frmTemp.Close()
                Next
                'Esegue il backup del database
                Dim DRESULT As Windows.Forms.DialogResult
                ' VB's string = treats Nothing as equal to String.Empty, so a Nothing argument
                ' also leads to the save dialog.
                If sNomeFile = String.Empty Then
                    'The name of file is unknown, ask it!
                    comSaveDB.FileName = BaseApp.GetDefaultFileName("ADR", "BAK")
                    comSaveDB.InitialDirectory = sNomeFile
                    DRESULT = comSaveDB.ShowDialog()
                    ' FileName is read even after a cancel; the DialogResult check below keeps a
                    ' cancelled choice from being used.
                    sNomeFile = comSaveDB.FileName
                Else
                    'The name of file is yet known, don't ask the file name
                    DRESULT = Windows.Forms.DialogResult.OK
                End If
                ' Both the OK result and a non-empty name are required; failing either ends
                ' quietly with the True return below.
                If DRESULT = Windows.Forms.DialogResult.OK Then
                    If Not String.IsNullOrEmpty(sNomeFile) Then
                        ' A new clRANU instance is made per call. Only a True result raises and
                        ' shows event 141; a False result shows nothing.
                        If New clRANU().DeprecatedBackupDatabase(sNomeFile) Then
                            'terminated successfully
                            BaseApp.Current.EventMan.Generate(141)
                            BaseApp.Current.EventMan.Display()
                        End If
                    End If
                End If
            End If
            ' This line is also reached after a No or a cancel, so True here means no exception
            ' occurred, not that a backup file was written.
            Return True
        Catch Ex As Exception
            ' The exception is logged first; its message is then passed to event 140, which is
            ' shown to the user.
            BaseApp.Current.GlobalLogger.Append(Ex)
            BaseApp.Current.EventMan.Generate(140, Ex.Message)
            BaseApp.Current.EventMan.Display()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Interface overload without a name; passing String.Empty always takes the save-dialog path.
    ''' </summary>
    Public Function BackupDB() As Boolean Implements IAppWinIndication.BackupDB
        Return BackupDB(String.Empty)
    End Function

    ''' <summary>
    ''' Returns True only when the XML file was written. A cancelled dialog or an empty name returns
    ''' False and raises event 2604. An exception returns False and raises event 2602 with the file
    ''' name. The success event 2601 is raised from the Finally block, so it follows only a
    ''' completed write.
    ''' </summary>
    Public Function ExportData() As Boolean Implements IAppWinIndication.ExportData
        Dim bRet As Boolean = False
        ' Declared outside the Try block so that the Catch and Finally blocks can pass the chosen
        ' name on. It stays empty if the failure happens before the dialog returns a name.
        Dim sFileName As String = String.Empty

        Try
            Dim bUserAborted As Boolean = False

            ' comSaveDB is also used by BackupDB, so the name and filter are set on it again for
            ' each export.
            comSaveDB.FileName = BaseApp.GetDefaultFileName("XML", "BAK")
            comSaveDB.Filter = BaseApp.Current.GetDialogFilter("XML")
            If comSaveDB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                sFileName = comSaveDB.FileName

                If Not String.IsNullOrEmpty(sFileName) Then

                    Dim adrfuDS As New adrfuDataSet

                    ' Each adapter is disposed right after its Fill. Fill takes no filter, so each
                    ' table is exported in full. fraVersione is written here, but ImportData's
                    ' table list leaves it out, so it is never read back.
                    Using adptTemp As New adrfuDataSetTableAdapters.fraVersioneTableAdapter
                        adptTemp.Fill(adrfuDS.fraVersione)
                    End Using
                    Using adptTemp As New adrfuDataSetTableAdapters.fraBLOBTableAdapter
                        adptTemp.Fill(adrfuDS.fraBLOB)
                    End Using
                    Using adptTemp As New adrfuDataSetTableAdapters.AziendaTableAdapter
                        adptTemp.Fill(adrfuDS.Azienda)
                    End Using
                    Using adptTemp As New adrfuDataSetTableAdapters.docRicercaTableAdapter
                        adptTemp.Fill(adrfuDS.docRicerca)
                    End Using
                    Using adptTemp As New adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                        adptTemp.Fill(adrfuDS.docEsenzione)
                    End Using
                    Using adptTemp As New adrfuDataSetTableAdapters.docSchedaTableAdapter
                        adptTemp.Fill(adrfuDS.docScheda)
                    End Using

                    ' WriteSchema embeds column types in the file. ReadXml in ImportData then
                    ' rebuilds the GUID column as Guid, which its CType to Guid depends on.
                    adrfuDS.WriteXml(sFileName, XmlWriteMode.WriteSchema)
                Else
                    bUserAborted = True
                End If
            Else
                bUserAborted = True
            End If

            ' An abort sets bRet False, so the Finally block skips event 2601 and only event 2604
            ' is raised.
            If bUserAborted Then
                bRet = False
                BaseApp.Current.EventMan.Generate(2604)
            Else
                bRet = True
            End If
        Catch Ex As Exception
            bRet = False
            BaseApp.Current.GlobalLogger.Append(Ex)
            BaseApp.Current.EventMan.Generate(2602, Ex, sFileName)
        Finally
            ' Finally also runs after the Catch block, but the Catch sets bRet False, so event
            ' 2601 fires only when the Try block finished without an abort.
            If bRet Then
                BaseApp.Current.EventMan.Generate(2601, sFileName)
            End If
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' Uses the same gate as BackupDB (event 139 must display Yes), closes the children, and passes
    ''' the file chosen in comOpenDB to DeprecatedRestoreDatabase. Success shows event 151; an
    ''' exception is logged and shown as event 150. Being a Sub, it gives callers no result.
    ''' </summary>
    Public Sub RestoreDB() Implements IAppWinIndication.RestoreDB
        Try
            'Esegue il ripristino da un file
            BaseApp.Current.EventMan.Generate(139)
            If BaseApp.Current.EventMan.Display = enMsgBoxResult.Yes Then
                'Close all MDI windows.
                For Each frmTemp As Form In MdiChildren
                    ' Children are closed before the restore, so no open form keeps working on
                    ' data that the restore replaces.
                    frmTemp.Close()
                Next
                'Query for filename.
                If comOpenDB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim sNomeFile As String = comOpenDB.FileName
                    If Not String.IsNullOrEmpty(sNomeFile) Then
                        ' Only a True result shows a message; False ends the Sub with no message.
                        If New clRANU().DeprecatedRestoreDatabase(sNomeFile) Then
                            'terminated successfully
                            BaseApp.Current.EventMan.Generate(151)
                            BaseApp.Current.EventMan.Display()
                        End If
                    End If
                End If
            End If
        Catch Ex As Exception
            BaseApp.Current.GlobalLogger.Append(Ex)
            BaseApp.Current.EventMan.Generate(150, Ex.Message)
            BaseApp.Current.EventMan.Display()
        End Try
    End Sub

    ''' <summary>
    ''' Reads a file written by ExportData and merges its rows into the database by GUID. Event 2705
    ''' sets the policy. Cancel aborts. No, or a Generate call that returns False, asks about each
    ''' existing row through event 2706. Any other answer overwrites existing rows without asking.
    ''' New rows are always added.
    ''' </summary>
    Public Function ImportData() As Boolean Implements IAppWinIndication.ImportData
        Dim bRet As Boolean = False
        Dim sFileName As String = String.Empty


        Try
            Dim bUserAborted As Boolean = False

            comOpenDB.Filter = BaseApp.Current.GetDialogFilter("XML")
            If comOpenDB.ShowDialog() = Windows.Forms.DialogResult.OK Then
                sFileName = comOpenDB.FileName

                If Not String.IsNullOrEmpty(sFileName) Then

                    ' BaseResp starts as No, so when Generate(2705) returns False and nothing is
                    ' shown, the per-row question is asked.
                    Dim BaseResp As enMsgBoxResult = enMsgBoxResult.No
                    If BaseApp.Current.EventMan.Generate(2705) Then
                        BaseResp = BaseApp.Current.EventMan.Display
                    End If
                    bUserAborted = (BaseResp = enMsgBoxResult.Cancel)

                    If Not bUserAborted Then

                        ' Tables are merged in this order, and the abort check after each table
                        ' skips the ones not yet reached.
                        Dim colManTables As New List(Of String)
                        colManTables.Add("fraBLOB")
                        colManTables.Add("Azienda")
                        colManTables.Add("docRicerca")
                        colManTables.Add("docEsenzione")
                        colManTables.Add("docScheda")

                        Dim adrfuDS As New adrfuDataSet

                        Dim expDS As New DataSet
                        ' The file is read into an untyped DataSet. Only the schema embedded in
                        ' the file decides the column types here.
                        expDS.ReadXml(sFileName)

                        Dim sDescrizione As String
                        Dim rRow As DataRow
                        Dim bSaveRow As Boolean

                        For Each sTable As String In colManTables
                            ' A table missing from the file, or one without a GUID column, is
                            ' skipped silently. A file that contains none of these tables still
                            ' ends with True and event 2701.
                            If expDS.Tables.Contains(sTable) AndAlso expDS.Tables(sTable).Columns.Contains("GUID") Then

                                Dim dtSource As DataTable = expDS.Tables(sTable)

                                For Each rExpRow As DataRow In dtSource.Rows

                                    ' The cast needs a Guid-typed, non-null GUID value. Otherwise
                                    ' it throws, and the Catch ends the import before any Update
                                    ' call, because all writes come after these loops.
                                    Dim UnId As Guid = CType(rExpRow("GUID"), Guid)
                                    ' The default description is reset for each row. It is
                                    ' replaced only when the row already exists in the database
                                    ' and its name field is not null.
                                    sDescrizione = BaseApp.GetString("<senzanome>")

                                    ' Cleared so that a row from the previous iteration is never
                                    ' reused for this GUID.
                                    rRow = Nothing

                                    Select Case sTable

                                        Case "fraBLOB"

                                            'cerca il record nel database
                                            Using adptTemp As New adrfuDataSetTableAdapters.fraBLOBTableAdapter
                                                ' With ClearBeforeFill False, FillByGUID appends to
                                                ' the typed table instead of replacing its contents.
                                                ' Rows fetched or added for earlier GUIDs stay in
                                                ' adrfuDS until the final Update; without this, each
                                                ' fill would drop them.
                                                adptTemp.ClearBeforeFill = False
                                                adptTemp.FillByGUID(adrfuDS.fraBLOB, UnId)
                                            End Using
                                            ' FindByGUID searches the typed table's primary key. A
                                            ' GUID found in the database gives an Unchanged row
                                            ' that may be overwritten, with the description
                                            ' "'<DS>'". A GUID not found gives a new, still
                                            ' Detached row.
                                            rRow = adrfuDS.fraBLOB.FindByGUID(UnId)
                                            If rRow Is Nothing Then
                                                rRow = adrfuDS.fraBLOB.NewfraBLOBRow
                                            ElseIf Not rRow.IsNull("DS") Then
                                                sDescrizione = "'" & rRow("DS").ToString & "'"
                                            End If

                                        Case "Azienda"

                                            'cerca il record nel database
                                            Using adptTemp As New adrfuDataSetTableAdapters.AziendaTableAdapter
                                                adptTemp.ClearBeforeFill = False
                                                adptTemp.FillByGUID(adrfuDS.Azienda, UnId)
                                            End Using
                                            rRow = adrfuDS.Azienda.FindByGUID(UnId)
                                            If rRow Is Nothing Then
                                                rRow = adrfuDS.Azienda.NewAziendaRow
                                            ElseIf Not rRow.IsNull("RagioneSociale") Then
                                                ' Azienda takes its description from RagioneSociale,
                                                ' placed into a phrase through
                                                ' BaseApp.GetStringFormat.
                                                sDescrizione = BaseApp.GetStringFormat("l'azienda '{0}'", rRow("RagioneSociale").ToString)
                                            End If

                                        Case "docRicerca"

                                            'cerca il record nel database
                                            Using adptTemp As New adrfuDataSetTableAdapters.docRicercaTableAdapter
                                                adptTemp.ClearBeforeFill = False
                                                adptTemp.FillByGUID(adrfuDS.docRicerca, UnId)
                                            End Using
                                            rRow = adrfuDS.docRicerca.FindByGUID(UnId)
                                            If rRow Is Nothing Then
                                                rRow = adrfuDS.docRicerca.NewdocRicercaRow
                                            ElseIf Not rRow.IsNull("CI") Then
                                                ' docRicerca, docEsenzione and docScheda all take
                                                ' the description from CI; they differ only in the
                                                ' phrase passed to GetStringFormat.
                                                sDescrizione = BaseApp.GetStringFormat("la classificazione '{0}'", rRow("CI").ToString)
                                            End If

                                        Case "docEsenzione"

                                            'cerca il record nel database
                                            Using adptTemp As New adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                                                adptTemp.ClearBeforeFill = False
                                                adptTemp.FillByGUID(adrfuDS.docEsenzione, UnId)
                                            End Using
                                            rRow = adrfuDS.docEsenzione.FindByGUID(UnId)
                                            If rRow Is Nothing Then
                                                rRow = adrfuDS.docEsenzione.NewdocEsenzioneRow
                                            ElseIf Not rRow.IsNull("CI") Then
                                                sDescrizione = BaseApp.GetStringFormat("il calcolo esenzione '{0}'", rRow("CI").ToString)
                                            End If

                                        Case "docScheda"

                                            'cerca il record nel database
                                            Using adptTemp As New adrfuDataSetTableAdapters.docSchedaTableAdapter
                                                adptTemp.ClearBeforeFill = False
                                                adptTemp.FillByGUID(adrfuDS.docScheda, UnId)
                                            End Using
                                            rRow = adrfuDS.docScheda.FindByGUID(UnId)
                                            If rRow Is Nothing Then
                                                rRow = adrfuDS.docScheda.NewdocSchedaRow
                                            ElseIf Not rRow.IsNull("CI") Then
                                                sDescrizione = BaseApp.GetStringFormat("il documento '{0}'", rRow("CI").ToString)
                                            End If

                                    End Select

                                    ' Every Case leaves rRow set, so bSaveRow starts True. A
                                    ' Detached (new) row is saved without asking. An existing row
                                    ' is asked about only when BaseResp is No: Yes copies it, No
                                    ' skips it unchanged, and Cancel aborts. If Generate(2706)
                                    ' returns False, DeleteResp stays No and the row is skipped.
                                    bSaveRow = (rRow IsNot Nothing)
                                    If bSaveRow AndAlso rRow.RowState <> DataRowState.Detached Then
                                        If BaseResp = enMsgBoxResult.No Then
                                            Dim DeleteResp As enMsgBoxResult = enMsgBoxResult.No
                                            If BaseApp.Current.EventMan.Generate(2706, sDescrizione) Then
                                                DeleteResp = BaseApp.Current.EventMan.Display
                                            End If
                                            bSaveRow = (DeleteResp = enMsgBoxResult.Yes)
                                            bUserAborted = (DeleteResp = enMsgBoxResult.Cancel)
                                            If bUserAborted Then
                                                'se l'utente ha chiesto l'annullamento esce subito
                                                Exit For
                                            End If
                                        End If
                                    End If

                                    ' Columns are copied by iterating the destination table.
                                    ' Source columns unknown to adrfuDataSet are ignored, and
                                    ' destination columns missing from the file keep their current
                                    ' value. A new row is added to its table only after every
                                    ' column is filled, so the table's constraints see a complete
                                    ' row.
                                    If bSaveRow Then

                                        'trasferisce i dati dalla tabella di origine alla tabella di destinazione
                                        Dim dtDest As DataTable = adrfuDS.Tables(sTable)
                                        For Each cDestColumn As DataColumn In dtDest.Columns
                                            Dim sColName As String = cDestColumn.ColumnName
                                            If dtSource.Columns.Contains(sColName) Then
                                                ' Null handling: a non-null source value is copied
                                                ' as is. A null goes in as DBNull when the column
                                                ' allows it. Otherwise String columns get an empty
                                                ' string and other columns get 0; for example, a
                                                ' null count in a NOT NULL Integer column becomes 0.
                                                If Not rExpRow.IsNull(sColName) Then
                                                    rRow.Item(sColName) = rExpRow.Item(sColName)
                                                ElseIf cDestColumn.AllowDBNull Then
                                                    rRow.Item(sColName) = DBNull.Value
                                                Else
                                                    If cDestColumn.DataType Is GetType(String) Then
                                                        rRow.Item(sColName) = String.Empty
                                                    Else
                                                        rRow.Item(sColName) = 0
                                                    End If
                                                End If
                                            End If
                                        Next cDestColumn

                                        'aggiunge il record alla tabella
                                        If rRow.RowState = DataRowState.Detached Then rRow.Table.Rows.Add(rRow)
                                    End If

                                Next rExpRow

                            End If

                            ' Also true when the abort came from the row loop of this table.
                            If bUserAborted Then
                                'se l'utente ha chiesto l'annullamento esce subito
                                Exit For
                            End If
                        Next sTable

                        ' On abort nothing is written, and every merged row is discarded together
                        ' with adrfuDS.
                        If Not bUserAborted Then

                            'aggiorna i record nel database 
                            Dim iUpdt As Integer = 0
                            Using ta As New adrfuDataSetTableAdapters.fraBLOBTableAdapter
                                ' Only Added and ModifiedCurrent rows are sent. Rows fetched by
                                ' FillByGUID but skipped by the user stay Unchanged and are left
                                ' out. The tables are written in the order fraBLOB, Azienda,
                                ' docRicerca, docEsenzione, docScheda.
                                iUpdt = ta.Update(adrfuDS.fraBLOB.Select(Nothing, Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
                            End Using
                            Using ta As New adrfuDataSetTableAdapters.AziendaTableAdapter
                                iUpdt += ta.Update(adrfuDS.Azienda.Select(Nothing, Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
                            End Using
                            Using ta As New adrfuDataSetTableAdapters.docRicercaTableAdapter
                                iUpdt += ta.Update(adrfuDS.docRicerca.Select(Nothing, Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
                            End Using
                            ' docEsenzione is sent in two Update calls: rows with a null
                            ' GUIDP_Testata first, then the rest. A row is therefore never sent
                            ' before the rows in the first group.
                            Using ta As New adrfuDataSetTableAdapters.docEsenzioneTableAdapter
                                'prima i calcoli di Esenzione base
                                iUpdt += ta.Update(adrfuDS.docEsenzione.Select("GUIDP_Testata is null", Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
                                'poi i calcoli di Esenzione a quote
                                iUpdt += ta.Update(adrfuDS.docEsenzione.Select("GUIDP_Testata is not null", Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
                            End Using
                            Using ta As New adrfuDataSetTableAdapters.docSchedaTableAdapter
                                iUpdt += ta.Update(adrfuDS.docScheda.Select(Nothing, Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent))
                            End Using

                        End If
                    End If
                Else
                    bUserAborted = True
                End If
            Else
                bUserAborted = True
            End If

            ' Covers a cancelled dialog, an empty name, and a Cancel at event 2705 or 2706; all of
            ' them return False with event 2704.
            If bUserAborted Then
                bRet = False
                BaseApp.Current.EventMan.Generate(2704)
            Else
                bRet = True
            End If
        Catch Ex As Exception
            bRet = False
            BaseApp.Current.GlobalLogger.Append(Ex)
            ' An exception raised while reading or merging leaves the database untouched. One
            ' raised during the Update calls comes after the earlier adapters have already sent
            ' their rows.
            BaseApp.Current.EventMan.Generate(2702, Ex, sFileName)
        Finally
            If bRet Then
                BaseApp.Current.EventMan.Generate(2701)
            End If
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' An empty or Nothing name is replaced by BaseApp.GetString("&lt;senzanome&gt;") before it is
    ''' shown and stored. Guid.Empty hides labAzienda, but the GUID and name are still written to
    ''' My.Settings.
    ''' </summary>
    Public Sub AziendaLavoro(gGUIDAzienda As Guid, sRagioneSociale As String) Implements IAppWinIndication.AziendaLavoro

        If sRagioneSociale = String.Empty Then sRagioneSociale = BaseApp.GetString("<senzanome>")

        labAzienda.Visible = (gGUIDAzienda <> Guid.Empty)
        labAzienda.Text = sRagioneSociale

        My.Settings.AziendaCorrenteGUID = gGUIDAzienda
        My.Settings.AziendaCorrenteCI = sRagioneSociale

    End Sub

    Public Sub Search(ByVal sSearchedText As String) Implements IAppWinIndication.Search

        Dim tFilterType As UI.enFilterMode = UI.enFilterMode.Tutti

        ' The text is added before any special handling, so "help:" and "about:config" entries
        ' also join the autocomplete list.
        txtSearch.AutoCompleteCustomSource.Add(sSearchedText)

        'easter egg
        If sSearchedText = "about:config" AndAlso BaseApp.Current.EventMan.Generate(9701) AndAlso BaseApp.Current.EventMan.Display = enMsgBoxResult.Ok Then
            ' The search ends here only when Generate(9701) is true and the display returns Ok.
            ' Otherwise "about:config" goes on as an ordinary search.
            Exit Sub
        End If

        ' The prefix check is case-sensitive. Example: "help:intro" becomes "help:intro.htm";
        ' IndexOf(":") is 4, so iPos is 5, and "intro.htm" is the topic passed to Help.ShowHelp
        ' with BaseApp.HelpFile.
        If sSearchedText.StartsWith("help:") Then
            If Not sSearchedText.EndsWith(".htm") Then sSearchedText &= ".htm"
            Dim iPos As Integer = sSearchedText.IndexOf(":") + 1
            sSearchedText = sSearchedText.Substring(iPos)
            Help.ShowHelp(Me, BaseApp.HelpFile, sSearchedText)
            Exit Sub
        End If

        'prende la modalita' di ricerca dal menu
        If mnuSearchAll.CheckState = CheckState.Unchecked Then
            ' Only when mnuSearchAll is unchecked are the flags of the checked items whose name
            ' starts with "mnuSearchIn" and whose Tag is numeric ORed onto the starting Tutti
            ' value. Example: checked tags 2 and 4 give Tutti Or 2 Or 4.
            For Each miDropItem As ToolStripItem In mnuSearchOptions.DropDownItems
                If Not miDropItem.Name.StartsWith("mnuSearchIn") Then Continue For
                ' DirectCast requires every item with this name prefix to be a ToolStripMenuItem;
                ' any other item type with such a name throws InvalidCastException.
                Dim miFilterItem As ToolStripMenuItem = DirectCast(miDropItem, ToolStripMenuItem)
                If miFilterItem.CheckState = CheckState.Checked AndAlso miFilterItem.Tag IsNot Nothing AndAlso IsNumeric(miFilterItem.Tag) Then
                    tFilterType = tFilterType Or CType(miFilterItem.Tag, UI.enFilterMode)
                End If
            Next miDropItem
        End If

        'stabilisce se e' il caso di aggiornare i dati della ricerca
        ManageDocuments(tFilterType, sSearchedText)

    End Sub

    ''' <summary>
    ''' Riduce la finestra frmHome
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub priRiduciHome()
        ' Does nothing when the home window was never created or has already been disposed.
        If f_frmMyHome IsNot Nothing AndAlso Not f_frmMyHome.IsDisposed Then
            f_frmMyHome.WindowState = FormWindowState.Minimized
        End If
    End Sub

    ''' <summary>
    ''' The splash status is set first and CloseForm is called near the end, so the splash stays up
    ''' for the whole setup. With no Try block, an exception before CloseForm leaves the splash
    ''' open.
    ''' </summary>
    Private Sub mdiMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Jallavik.Framework.UI.SplashScreen.SplashScreen.SetStatus(BaseApp.GetString("Caricamento della finestra principale..."))

        ' FormClosing removes these handlers under matching type checks, so any new subscription
        ' added here needs its removal there.
        AddHandler BaseApp.Current.MustCloseCall, AddressOf priMustCloseCall
        If BaseApp.Current.TasteSpicy IsNot Nothing Then
            If TypeOf BaseApp.Current.TasteSpicy Is clWasabiGUI Then
                AddHandler DirectCast(BaseApp.Current.TasteSpicy, clWasabiGUI).RegisterNewProductWasabi, AddressOf TasteSpicy_RegisterNewProductWasabi
            End If
            If BaseApp.Current.TasteSpicy.AutoUpdater IsNot Nothing Then
                AddHandler BaseApp.Current.TasteSpicy.AutoUpdater.UpdatesAvailableChanged, AddressOf AutoUpdater_UpdatesAvailableChanged
                AddHandler BaseApp.Current.TasteSpicy.AutoUpdater.StateChanged, AddressOf AutoUpdater_StateChanged
                ' The change events report only later changes, so updates already available at
                ' load time are applied once here.
                If BaseApp.Current.TasteSpicy.AutoUpdater.UpdatesAvailable Then
                    RefreshUpdatesAvailable(BaseApp.Current.TasteSpicy.AutoUpdater)
                End If
            End If
        End If

        'Localizzazione dei caption e quant'altro...
        hlpProv.HelpNamespace = BaseApp.HelpFile
        Me.Text = BaseApp.Current.WindowsTitle
        ' The title is appended to the designer text; Load runs once per form, so the append
        ' happens once.
        mnuHelpAbout.Text &= " " & BaseApp.Current.WindowsTitle & "..."

        ' Only "it" selects the Italian icon; any other localisation value gets the English one.
        If BaseApp.Localisation = "it" Then
            buLocale.Image = My.Resources.mnuLocaleITs16
        Else
            buLocale.Image = My.Resources.mnuLocaleENs16
        End If

        ' Created here and disposed in FormClosing.
        manEditMenu = New clEditMenuManager
        manEditMenu.ConnectMenus(mnuEdit)

        Dim sCueBanner As String = BaseApp.GetString("Inserisci il testo da cercare")
        ' When SetCueBanner returns False, a ucCustomPaintTextBox draws the same text as
        ' ShadowText. custxtSearch stays Nothing when the native cue banner works.
        If Not cCueBannerEditControlWindowsVista.SetCueBanner(txtSearch.TextBox, sCueBanner) Then
            custxtSearch = New ucCustomPaintTextBox(txtSearch.TextBox)
            custxtSearch.ShadowText = sCueBanner
        End If

        ' Each SearchTables row adds a checkable item captioned with TabellaDS, named
        ' "mnuSearchIn" plus Tabella, and tagged with Tabella. Search uses that name prefix to
        ' pick filter items. The items start disabled, and nothing here enables them.
        If BaseApp.Current.LocaleDataSet.Tables.Contains("SearchTables") Then
            Dim dtTabs As DataTable = BaseApp.Current.LocaleDataSet.Tables("SearchTables")
            For Each drTab As DataRow In dtTabs.Rows
                Dim sTabella As String = drTab.Item("Tabella").ToString
                Dim sTabellaDS As String = drTab.Item("TabellaDS").ToString
                Dim miNew As New ToolStripMenuItem(sTabellaDS)
                miNew.Name = "mnuSearchIn" & sTabella
                miNew.Tag = sTabella
                miNew.CheckOnClick = True
                miNew.Enabled = False
                miNew.Font = Me.Font
                mnuSearchOptions.DropDownItems.Add(miNew)
            Next
        End If

        priRefreshUpdateMenu()

        ' The buy button follows these rules: clNdujaGUI hands it to priRefreshBuyButton. A public
        ' beta hides it. Otherwise a demo always shows the days picture, and a non-demo shows it
        ' only at 61 days or fewer, so 30 days shows it and 90 leaves it as designed.
        If TypeOf BaseApp.Current.TasteSpicy Is clNdujaGUI Then
            Dim NdujaGUI As clNdujaGUI = DirectCast(BaseApp.Current.TasteSpicy, clNdujaGUI)
            priRefreshBuyButton(NdujaGUI)
            AddHandler NdujaGUI.CheckOnlineNdujaKeyStatusCompleted, AddressOf TasteNduja_CheckOnlineNdujaKeyStatusCompleted
        ElseIf BaseApp.Current.BetaPubblica Then
            buBuy.Visible = False
        Else
            Dim iLeftDays As Integer = BaseApp.Current.TasteSpicy.LeftDays(String.Empty)
            If BaseApp.Current.TasteSpicy.IsDemo Then
                buBuy.Image = priGenerateLeftDaysPicture(iLeftDays)
                buBuy.Visible = True
            ElseIf iLeftDays <= 61 Then
                buBuy.Image = priGenerateLeftDaysPicture(iLeftDays)
                buBuy.Visible = True
            End If
        End If

        ' The navigation bar is visible only when Init returns True.
        Navibar.Visible = Navibar.Init

        If My.Settings.MostraFrmHome Then OpenHome()

        Jallavik.Framework.UI.SplashScreen.SplashScreen.CloseForm()

        BaseApp.Current.Indicate("RTF_mdiMain_Load")

    End Sub


    ''' <summary>
    ''' Runs only when no earlier handler has cancelled the close. The Wasabi and Nduja handlers are
    ''' removed in exclusive branches. The updater is always unsubscribed, but it is paused and
    ''' disposed only when updates are available. Exceptions are logged and do not cancel the close.
    ''' </summary>
    Private Sub mdiMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not e.Cancel Then
                RemoveHandler BaseApp.Current.MustCloseCall, AddressOf priMustCloseCall
                If BaseApp.Current.TasteSpicy IsNot Nothing Then
                    If TypeOf BaseApp.Current.TasteSpicy Is clWasabiGUI Then
                        RemoveHandler DirectCast(BaseApp.Current.TasteSpicy, clWasabiGUI).RegisterNewProductWasabi, AddressOf TasteSpicy_RegisterNewProductWasabi
                    ElseIf TypeOf BaseApp.Current.TasteSpicy Is clNdujaGUI Then
                        RemoveHandler DirectCast(BaseApp.Current.TasteSpicy, clNdujaGUI).CheckOnlineNdujaKeyStatusCompleted, AddressOf TasteNduja_CheckOnlineNdujaKeyStatusCompleted
                    End If
                End If
                If BaseApp.Current.TasteSpicy IsNot Nothing AndAlso BaseApp.Current.TasteSpicy.AutoUpdater IsNot Nothing Then
                    RemoveHandler BaseApp.Current.TasteSpicy.AutoUpdater.UpdatesAvailableChanged, AddressOf AutoUpdater_UpdatesAvailableChanged
                    RemoveHandler BaseApp.Current.TasteSpicy.AutoUpdater.StateChanged, AddressOf AutoUpdater_StateChanged
                    If BaseApp.Current.TasteSpicy.AutoUpdater.UpdatesAvailable Then
                        ' The download is paused before Dispose, and Dispose is called only if the
                        ' updater implements IDisposable.
                        BaseApp.Current.TasteSpicy.AutoUpdater.PauseDownload(True)
                        If TypeOf BaseApp.Current.TasteSpicy.AutoUpdater Is IDisposable Then
                            DirectCast(BaseApp.Current.TasteSpicy.AutoUpdater, IDisposable).Dispose()
                        End If
                    End If
                End If
                ' Stops timUpd from raising further Tick events while the window closes.
                timUpd.Enabled = False
                manEditMenu.Dispose()
                ' Mono does not close owned windows (the home window) with their owner.
                For Each f As Form In Me.OwnedForms
                    f.Close()
                Next
            End If
        Catch Ex As Exception
            BaseApp.Current.GlobalLogger.Append(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every child activation calls reMerge, whichever child became active.
    ''' </summary>
    Private Sub mdiMain_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        reMerge()
    End Sub

End Class
