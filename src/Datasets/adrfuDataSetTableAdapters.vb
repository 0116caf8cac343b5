' Table adapters of adrfuDataSet: they read and write the database adrfu through SqlClient, on the connection of
' the program's connection manager, holding only the methods the program calls. Values always go as parameters.
Namespace Datasets.adrfuDataSetTableAdapters

    ''' <summary>
    ''' Base of the table adapters: the connection, Fill with ClearBeforeFill, and Update by key: INSERT of
    ''' every column, UPDATE and DELETE on the original key (the last writer wins). Keys are set by the
    ''' client, so nothing is read back after a write.
    ''' </summary>
    <System.ComponentModel.DesignerCategory("code"), System.ComponentModel.ToolboxItem(True)>
    Public MustInherit Class adrfuTableAdapter
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' Defaults to True, so each fill replaces the table's rows. When False, DataAdapter.Fill
        ''' adds to the rows already there and refreshes any row whose primary key it already holds.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        ''' <summary>
        ''' Each call builds a fresh connection from the connection string of the current app's
        ''' connection manager. Fills and updates leave opening and closing to the DataAdapter,
        ''' priCount opens its own, and no transaction spans two calls.
        ''' </summary>
        Friend Shared Function NewConnection() As SqlClient.SqlConnection
            Return New SqlClient.SqlConnection(Jallavik.Framework.App.BaseApp.Current.ConnectionMan.MyConnection.ConnectionString)
        End Function

        ''' <summary>
        ''' SELECT of every column of the table, then sTail (WHERE, ORDER BY).
        ''' </summary>
        Protected Shared Function SelectAll(dtTable As DataTable, sTail As String, Optional sTopN As String = "") As String
            ' The column list follows the DataTable, not the database, so names must match. For a
            ' table Azienda with columns GUID and Nome, the tail "WHERE GUID = @GUID" gives
            ' "SELECT GUID, Nome FROM Azienda WHERE GUID = @GUID". sTopN needs its own trailing
            ' space, as in "TOP 10 ".
            Return "SELECT " & sTopN & String.Join(", ", dtTable.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)) &
                   " FROM " & dtTable.TableName & " " & sTail
        End Function

        ''' <summary>
        ''' A parameter whose SQL type follows the .NET type of the value.
        ''' </summary>
        Protected Shared Function Par(sName As String, oValue As Object) As SqlClient.SqlParameter
            ' The SQL type comes from the runtime type of oValue, so oValue must not be Nothing.
            ' Par("@ID", 5) gives an Int parameter, and Par("@ONU", "1770") gives an NVarChar one.
            Return New SqlClient.SqlParameter(sName, priSqlType(oValue.GetType)) With {.Value = oValue}
        End Function

        ''' <summary>
        ''' "@sName0, @sName1, …" for the values, whose parameters are added to lParams.
        ''' </summary>
        Protected Shared Function InList(sName As String, lValues As IEnumerable(Of String), lParams As List(Of SqlClient.SqlParameter)) As String
            ' Names are numbered by position: InList("CI", {"3", "6.1"}, l) returns "@CI0, @CI1"
            ' and adds two NVarChar parameters to l. No values give an empty string and no
            ' parameters, and "IN ()" is not valid SQL, so callers check lParams.Count first.
            Dim lNames As New List(Of String)
            For Each sValue As String In lValues
                lNames.Add("@" & sName & lNames.Count)
                lParams.Add(Par(lNames.Last, sValue))
            Next
            Return String.Join(", ", lNames)
        End Function

        Protected Function FillWith(dtTable As DataTable, sSQL As String, ParamArray aParams() As SqlClient.SqlParameter) As Integer
            ' Clearing happens before the query runs, so a query that then fails leaves the table
            ' empty.
            If ClearBeforeFill Then dtTable.Clear()
            ' Fill opens the closed connection and closes it afterwards, and Using disposes both
            ' objects. The result is the number of rows Fill added or refreshed.
            Using cnDB As SqlClient.SqlConnection = NewConnection(), daDB As New SqlClient.SqlDataAdapter(sSQL, cnDB)
                daDB.SelectCommand.Parameters.AddRange(aParams)
                Return daDB.Fill(dtTable)
            End Using
        End Function

        Protected Function UpdateRows(aRows() As DataRow) As Integer
            ' An empty array returns 0 without building commands, which also keeps aRows(0) below
            ' from failing.
            If aRows.Length = 0 Then Return 0
            ' Commands are built from the first row's table, so all rows must come from one table
            ' with a primary key. Update runs INSERT, UPDATE or DELETE for each row by its
            ' RowState and accepts the row's changes on success. A row whose UPDATE or DELETE
            ' touches no record raises DBConcurrencyException.
            Using cnDB As SqlClient.SqlConnection = NewConnection(), daDB As SqlClient.SqlDataAdapter = priCommands(aRows(0).Table, cnDB)
                Return daDB.Update(aRows)
            End Using
        End Function

        Protected Function UpdateTable(dtTable As DataTable) As Integer
            ' Only Added, modified and Deleted rows are taken, so unchanged rows cost no
            ' statement. Deleted rows have to be asked for by state because the default selection
            ' hides them.
            Return UpdateRows(dtTable.Select(Nothing, Nothing, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted))
        End Function

        Private Shared Function priCommands(dtTable As DataTable, cnDB As SqlClient.SqlConnection) As SqlClient.SqlDataAdapter
            ' Only the first primary-key column is used, and a table with no primary key fails
            ' here on the empty array.
            Dim colKey As DataColumn = dtTable.PrimaryKey(0)
            Dim aAll As DataColumn() = dtTable.Columns.Cast(Of DataColumn).ToArray
            ' The key is left out of SET, so an UPDATE never rewrites a stored key.
            Dim aSet As DataColumn() = aAll.Where(Function(c) c IsNot colKey).ToArray
            ' For a table T with columns GUID (key) and Nome, the adapter gets INSERT INTO T
            ' (GUID, Nome) VALUES (@GUID, @Nome), UPDATE T SET Nome = @Nome WHERE GUID =
            ' @Original_GUID, and DELETE FROM T WHERE GUID = @Original_GUID.
            Dim sWhere As String = " WHERE " & colKey.ColumnName & " = @Original_" & colKey.ColumnName
            Dim daDB As New SqlClient.SqlDataAdapter With {
                .InsertCommand = New SqlClient.SqlCommand("INSERT INTO " & dtTable.TableName & " (" & String.Join(", ", aAll.Select(Function(c) c.ColumnName)) &
                                                          ") VALUES (" & String.Join(", ", aAll.Select(Function(c) "@" & c.ColumnName)) & ")", cnDB),
                .UpdateCommand = New SqlClient.SqlCommand("UPDATE " & dtTable.TableName & " SET " &
                                                          String.Join(", ", aSet.Select(Function(c) c.ColumnName & " = @" & c.ColumnName)) & sWhere, cnDB),
                .DeleteCommand = New SqlClient.SqlCommand("DELETE FROM " & dtTable.TableName & sWhere, cnDB)}
            For Each colX As DataColumn In aAll
                daDB.InsertCommand.Parameters.Add(priColumnParameter("@" & colX.ColumnName, colX, DataRowVersion.Current))
            Next
            For Each colX As DataColumn In aSet
                daDB.UpdateCommand.Parameters.Add(priColumnParameter("@" & colX.ColumnName, colX, DataRowVersion.Current))
            Next
            ' The WHERE parameter reads the Original version because a deleted row keeps only that
            ' version.
            daDB.UpdateCommand.Parameters.Add(priColumnParameter("@Original_" & colKey.ColumnName, colKey, DataRowVersion.Original))
            daDB.DeleteCommand.Parameters.Add(priColumnParameter("@Original_" & colKey.ColumnName, colKey, DataRowVersion.Original))
            Return daDB
        End Function

        Private Shared Function priColumnParameter(sName As String, colX As DataColumn, drvVersion As DataRowVersion) As SqlClient.SqlParameter
            ' SourceColumn and SourceVersion make the adapter copy each row's value into the
            ' parameter at Update time, so one command serves every row.
            Return New SqlClient.SqlParameter(sName, priSqlType(colX.DataType)) With {.SourceColumn = colX.ColumnName, .SourceVersion = drvVersion}
        End Function

        Private Shared Function priSqlType(tType As Type) As SqlDbType
            ' Guid and Byte() are tested first because Type.GetTypeCode returns TypeCode.Object
            ' for both.
            If tType Is GetType(Guid) Then Return SqlDbType.UniqueIdentifier
            If tType Is GetType(Byte()) Then Return SqlDbType.VarBinary
            Select Case Type.GetTypeCode(tType)
                Case TypeCode.Int32 : Return SqlDbType.Int
                Case TypeCode.Byte : Return SqlDbType.TinyInt
                Case TypeCode.Decimal : Return SqlDbType.Decimal
                Case TypeCode.DateTime : Return SqlDbType.DateTime
                ' Any other type code, String included, falls to NVarChar.
                Case Else : Return SqlDbType.NVarChar
            End Select
        End Function
    End Class

    Public Class AziendaTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.AziendaDataTable) As Integer
            ' With an empty tail there is no ORDER BY, so row order is whatever the server
            ' returns.
            Return FillWith(dataTable, SelectAll(dataTable, ""))
        End Function

        Public Function FillByGUID(dataTable As adrfuDataSet.AziendaDataTable, GUID As Guid) As Integer
            ' The GUID goes as a UniqueIdentifier parameter. When nothing matches and
            ' ClearBeforeFill is True, the table ends up empty.
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE GUID = @GUID"), Par("@GUID", GUID))
        End Function

        Public Function Update(dataRows() As DataRow) As Integer
            Return UpdateRows(dataRows)
        End Function

        Public Function Update(dataTable As adrfuDataSet.AziendaDataTable) As Integer
            Return UpdateTable(dataTable)
        End Function
    End Class

    Public Class fraBLOBTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.fraBLOBDataTable) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, ""))
        End Function

        Public Function FillByGUID(dataTable As adrfuDataSet.fraBLOBDataTable, GUID As Guid) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE GUID = @GUID"), Par("@GUID", GUID))
        End Function

        Public Function Update(dataRows() As DataRow) As Integer
            Return UpdateRows(dataRows)
        End Function
    End Class

    Public Class EtichettaTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.EtichettaDataTable) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, "ORDER BY ID"))
        End Function

        ''' <summary>
        ''' The labels whose whole code is in ListaCI, a list like "&amp;3&amp;6.1&amp;".
        ''' </summary>
        Public Function FillByListaCI(dataTable As adrfuDataSet.EtichettaDataTable, ListaCI As String) As Integer
            Dim lParams As New List(Of SqlClient.SqlParameter)
            ' "&3&6.1&" splits into "", "3", "6.1", "". The empties are dropped and duplicates
            ' merged, giving parameters @CI0 = "3" and @CI1 = "6.1". IN compares whole values, so
            ' "6" would not match a label coded "6.1".
            Dim sIn As String = InList("CI", ListaCI.Split("&"c).Where(Function(s) s <> String.Empty).Distinct, lParams)
            ' With no codes, IN (NULL) matches no row, so the query stays valid and fills nothing.
            If lParams.Count = 0 Then sIn = "NULL"
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE CI IN (" & sIn & ") ORDER BY ID"), lParams.ToArray)
        End Function

        Public Function Update(dataTable As adrfuDataSet.EtichettaDataTable) As Integer
            Return UpdateTable(dataTable)
        End Function
    End Class

    Public Class ONUTableAdapter
        Inherits adrfuTableAdapter

        Public Function FillByID(dataTable As adrfuDataSet.ONUDataTable, ID As Integer) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE ID = @ID"), Par("@ID", ID))
        End Function

        ''' <summary>
        ''' One row (ID, ONU, Classe) for each class of every UN number named in Lista, the text of a CER
        ''' hazard cell such as "1770, 2760 R V12 III" (several joined by "&amp;").
        ''' </summary>
        Public Function GetDataByListaONU(Lista As String) As adrfuDataSet.ONUDataTable
            ' A new table is filled each call, so ClearBeforeFill has no effect here and the
            ' caller owns the result.
            Dim dtONU As New adrfuDataSet.ONUDataTable
            Dim lParams As New List(Of SqlClient.SqlParameter)
            ' Only stand-alone four-digit numbers count. In "1770, 2760 R V12 III" the matches are
            ' 1770 and 2760, while "V12" is too short. A five-digit run has no word boundary after
            ' four digits and is skipped. Distinct keeps a number named twice to one parameter.
            Dim sIn As String = InList("ONU", Text.RegularExpressions.Regex.Matches(Lista, "\b\d{4}\b").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Value).Distinct, lParams)
            ' Text with no four-digit number skips the database and returns an empty table.
            If lParams.Count > 0 Then
                ' Grouping by ONU and Classe gives one row per class of each number, and MIN(ID)
                ' picks one entry ID to stand for the group. Only these three columns are filled.
                FillWith(dtONU, "SELECT MIN(ID) AS ID, ONU, Classe FROM ONU WHERE ONU IN (" & sIn & ") GROUP BY ONU, Classe ORDER BY ONU, Classe", lParams.ToArray)
            End If
            Return dtONU
        End Function

        ''' <summary>
        ''' Every entry (packing group, variant) of the UN number in the class.
        ''' </summary>
        Public Function GetDataByONUClasse(Classe As String, ONU As String) As adrfuDataSet.ONUDataTable
            Dim dtONU As New adrfuDataSet.ONUDataTable
            ' Both values go as NVarChar. Ordering by GI, then ID, lists the entries of one class
            ' by group, with ties kept in ID order.
            FillWith(dtONU, SelectAll(dtONU, "WHERE Classe = @Classe AND ONU = @ONU ORDER BY GI, ID"), Par("@Classe", Classe), Par("@ONU", ONU))
            Return dtONU
        End Function
    End Class

    Public Class CERTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.CERDataTable) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, ""))
        End Function

        Public Function FillByID(dataTable As adrfuDataSet.CERDataTable, ID As Integer) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE ID = @ID"), Par("@ID", ID))
        End Function
    End Class

    Public Class docSchedaTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.docSchedaDataTable) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, ""))
        End Function

        Public Function FillByGUID(dataTable As adrfuDataSet.docSchedaDataTable, GUID As Guid) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE GUID = @GUID"), Par("@GUID", GUID))
        End Function

        ''' <summary>
        ''' The ten active sheets last dated (document date, else creation date).
        ''' </summary>
        Public Function FillByRecenti(dataTable As adrfuDataSet.docSchedaDataTable) As Integer
            ' sTopN puts "TOP 10 " right after SELECT. COALESCE sorts a sheet without dtDoc by its
            ' dtCreazione, so newest first covers both.
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE Stato IN ('CER', 'ONU') ORDER BY COALESCE(dtDoc, dtCreazione) DESC", "TOP 10 "))
        End Function

        Public Function Update(dataRow As DataRow) As Integer
            ' A single row is wrapped in a one-element array so it goes through the same path as a
            ' batch.
            Return UpdateRows(New DataRow() {dataRow})
        End Function

        Public Function Update(dataRows() As DataRow) As Integer
            Return UpdateRows(dataRows)
        End Function

        Public Function Update(dataTable As adrfuDataSet.docSchedaDataTable) As Integer
            Return UpdateTable(dataTable)
        End Function
    End Class

    Public Class docRicercaTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.docRicercaDataTable) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, ""))
        End Function

        Public Function FillByGUID(dataTable As adrfuDataSet.docRicercaDataTable, GUID As Guid) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE GUID = @GUID"), Par("@GUID", GUID))
        End Function

        Public Function Update(dataRow As DataRow) As Integer
            Return UpdateRows(New DataRow() {dataRow})
        End Function

        Public Function Update(dataRows() As DataRow) As Integer
            Return UpdateRows(dataRows)
        End Function

        Public Function Update(dataTable As adrfuDataSet.docRicercaDataTable) As Integer
            Return UpdateTable(dataTable)
        End Function
    End Class

    Public Class docEsenzioneTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.docEsenzioneDataTable) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, ""))
        End Function

        Public Function FillByGUID(dataTable As adrfuDataSet.docEsenzioneDataTable, GUID As Guid) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE GUID = @GUID"), Par("@GUID", GUID))
        End Function

        ''' <summary>
        ''' The lines of a calculation.
        ''' </summary>
        Public Function FillByGUIDTestata(dataTable As adrfuDataSet.docEsenzioneDataTable, GUIDP_Testata As Guid) As Integer
            ' Lines carry their header's GUID in GUIDP_Testata, so this loads every line of that
            ' header and never the header row itself.
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE GUIDP_Testata = @GUIDP_Testata"), Par("@GUIDP_Testata", GUIDP_Testata))
        End Function

        ''' <summary>
        ''' The ten active calculations (headers) last dated (document date, else creation date).
        ''' </summary>
        Public Function FillByRecenti(dataTable As adrfuDataSet.docEsenzioneDataTable) As Integer
            ' Header rows are the ones with GUIDP_Testata IS NULL, and only those in state 'ESE'
            ' count. Ties in the COALESCE date have no further order.
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE GUIDP_Testata IS NULL AND Stato = 'ESE' ORDER BY COALESCE(dtDoc, dtCreazione) DESC", "TOP 10 "))
        End Function

        Public Function Update(dataRow As DataRow) As Integer
            Return UpdateRows(New DataRow() {dataRow})
        End Function

        Public Function Update(dataRows() As DataRow) As Integer
            Return UpdateRows(dataRows)
        End Function
    End Class

    Public Class adrCompatibilitaTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.adrCompatibilitaDataTable) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, ""))
        End Function
    End Class

    Public Class SafetyTableAdapter
        Inherits adrfuTableAdapter

        ''' <summary>
        ''' The safety texts of the UN entry ID (Safety.ID = ONU.ID).
        ''' </summary>
        Public Function FillByID(dataTable As adrfuDataSet.SafetyDataTable, ID As Integer) As Integer
            ' Filters on the Safety table's own ID column, which holds the ONU entry's ID.
            Return FillWith(dataTable, SelectAll(dataTable, "WHERE ID = @ID"), Par("@ID", ID))
        End Function
    End Class

    Public Class fraEventLogTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.fraEventLogDataTable) As Integer
            ' Events are returned in ID order.
            Return FillWith(dataTable, SelectAll(dataTable, "ORDER BY ID"))
        End Function
    End Class

    Public Class fraVersioneTableAdapter
        Inherits adrfuTableAdapter

        Public Function Fill(dataTable As adrfuDataSet.fraVersioneDataTable) As Integer
            Return FillWith(dataTable, SelectAll(dataTable, ""))
        End Function
    End Class

    ''' <summary>
    ''' Scalar queries: the counts that number new documents.
    ''' </summary>
    <System.ComponentModel.DesignerCategory("code"), System.ComponentModel.ToolboxItem(True)>
    Public Class QueriesTableAdapter
        Inherits System.ComponentModel.Component

        Public Function getTOTdocSchedaCER() As Integer?
            ' LIKE 'CE%' counts every sheet whose Stato starts with CE, not only those equal to
            ' 'CER'.
            Return priCount("SELECT COUNT(*) FROM docScheda WHERE Stato LIKE 'CE%'")
        End Function

        Public Function getTOTdocSchedaONU() As Integer?
            Return priCount("SELECT COUNT(*) FROM docScheda WHERE Stato LIKE 'ON%'")
        End Function

        Public Function getTOTdocRicerca() As Integer?
            Return priCount("SELECT COUNT(*) FROM docRicerca")
        End Function

        Public Function getTOTdocEsenzione() As Integer?
            ' Only header rows are counted, so the lines of a calculation do not move its number.
            Return priCount("SELECT COUNT(*) FROM docEsenzione WHERE GUIDP_Testata IS NULL")
        End Function

        Private Shared Function priCount(sSQL As String) As Integer?
            Using cnDB As SqlClient.SqlConnection = adrfuTableAdapter.NewConnection(), cmdDB As New SqlClient.SqlCommand(sSQL, cnDB)
                ' Unlike a DataAdapter, ExecuteScalar needs an open connection, so it is opened
                ' here and closed by Using.
                cnDB.Open()
                ' COUNT(*) with no GROUP BY always yields one value, so the result here is a plain
                ' count and never Nothing.
                Return Convert.ToInt32(cmdDB.ExecuteScalar())
            End Using
        End Function
    End Class

End Namespace
