' Stand-in for the maker's framework Jallavik.Framework (not available): page-wise reading of a table or view for
' grids in virtual mode.
Imports System.Data.SqlClient

Namespace Jallavik.Framework.Data.Sql

    ''' <summary>
    ''' Reads SelectFields of a table or view, filtered by WhereADD and numbered in the order OrderBY (then
    ''' OrderColumn), one page at a time. The WHERE and ORDER texts are used as given, with the values of Parameters.
    ''' </summary>
    Public Class clSQLDataRetriever
        Private ReadOnly sConnectionString As String
        Private ReadOnly sTableName As String
        Private tabColumns As DataTable

        Public Sub New(sConnection As String, sTable As String)
            sConnectionString = sConnection
            sTableName = sTable
        End Sub

        Public Property SelectFields As String
        Public Property WhereADD As String
        Public Property OrderBY As String
        Public Property OrderColumn As String
        Public Property Parameters As New Dictionary(Of String, Object)

        Private ReadOnly Property WhereClause As String
            Get
                Return If(String.IsNullOrWhiteSpace(WhereADD), String.Empty, " WHERE " & WhereADD)
            End Get
        End Property

        ' OrderBY, then OrderColumn when OrderBY does not already sort on it; with neither, the last field (the key).
        Private ReadOnly Property RowOrder As String
            Get
                Dim lst As New List(Of String)
                If Not String.IsNullOrWhiteSpace(OrderBY) Then lst.Add(OrderBY)
                If Not String.IsNullOrWhiteSpace(OrderColumn) AndAlso
                   (lst.Count = 0 OrElse Not OrderBY.Split(","c).Any(Function(s) s.Trim().Split(" "c)(0).Equals(OrderColumn.Trim(), StringComparison.OrdinalIgnoreCase))) Then
                    lst.Add(OrderColumn)
                End If
                If lst.Count = 0 Then lst.Add(SelectFields.Split(","c).Last())
                Return String.Join(", ", lst)
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Return CInt(priRun("SELECT COUNT(*) FROM " & sTableName & WhereClause, -1, -1).Rows(0)(0))
            End Get
        End Property

        ''' <summary>
        ''' The columns of SelectFields, in their order.
        ''' </summary>
        Public ReadOnly Property Columns As DataColumnCollection
            Get
                If tabColumns Is Nothing Then
                    tabColumns = priRun("SELECT " & SelectFields & " FROM " & sTableName & " WHERE 1 = 0", -1, -1)
                End If
                Return tabColumns.Columns
            End Get
        End Property

        ''' <summary>
        ''' Rows iFirstRow (0-based) to iFirstRow + iRows - 1. Column 0 is the row number, then SelectFields in order,
        ''' so field n (1-based) is column n.
        ''' </summary>
        Public Function SupplyPageOfData(iFirstRow As Integer, iRows As Integer) As DataTable
            Return priRun("SELECT * FROM (SELECT ROW_NUMBER() OVER (ORDER BY " & RowOrder & ") AS RowNum, " & SelectFields &
                          " FROM " & sTableName & WhereClause & ") AS t WHERE RowNum BETWEEN @First AND @Last ORDER BY RowNum",
                          iFirstRow + 1, iFirstRow + iRows)
        End Function

        Private Function priRun(sSQL As String, iFirst As Integer, iLast As Integer) As DataTable
            Dim tab As New DataTable
            Using cn As New SqlConnection(sConnectionString)
                Using cmd As New SqlCommand(sSQL, cn)
                    For Each kvp In Parameters
                        cmd.Parameters.AddWithValue(kvp.Key, kvp.Value)
                    Next
                    If iFirst >= 0 Then
                        cmd.Parameters.Add("@First", SqlDbType.Int).Value = iFirst
                        cmd.Parameters.Add("@Last", SqlDbType.Int).Value = iLast
                    End If
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(tab)
                    End Using
                End Using
            End Using
            Return tab
        End Function
    End Class

End Namespace
