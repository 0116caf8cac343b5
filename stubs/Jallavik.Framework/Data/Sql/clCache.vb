' Stand-in for the maker's framework Jallavik.Framework (not available): the page cache behind grids in virtual mode.

Namespace Jallavik.Framework.Data.Sql

    ''' <summary>
    ''' Keeps two pages of rows from a clSQLDataRetriever and loads the page a requested row is on, replacing the
    ''' page farther from it.
    ''' </summary>
    Public Class clCache
        Private ReadOnly oRetriever As clSQLDataRetriever
        Private ReadOnly iRowsPerPage As Integer
        Private ReadOnly iFirstRow() As Integer = {-1, -1}
        Private ReadOnly tabPage(1) As DataTable

        Public Sub New(retriever As clSQLDataRetriever, iPageRows As Integer)
            oRetriever = retriever
            iRowsPerPage = iPageRows
        End Sub

        ''' <summary>
        ''' Value at row iRowIndex (0-based) and field iColumnIndex (1-based, SelectFields order); Nothing for NULL
        ''' or a row past the end. Identifiers come as text, as callers parse them with Guid.Parse.
        ''' </summary>
        Public Function RetrieveElement(iRowIndex As Integer, iColumnIndex As Integer) As Object
            Dim iPage As Integer = priPageOf(iRowIndex)
            If iPage < 0 Then
                Dim iFirst As Integer = (iRowIndex \ iRowsPerPage) * iRowsPerPage
                If iFirstRow(0) < 0 Then
                    iPage = 0
                ElseIf iFirstRow(1) < 0 Then
                    iPage = 1
                Else
                    iPage = If(Math.Abs(iFirstRow(0) - iRowIndex) > Math.Abs(iFirstRow(1) - iRowIndex), 0, 1)
                End If
                tabPage(iPage) = oRetriever.SupplyPageOfData(iFirst, iRowsPerPage)
                iFirstRow(iPage) = iFirst
            End If
            Dim iRow As Integer = iRowIndex - iFirstRow(iPage)
            If iRow >= tabPage(iPage).Rows.Count Then Return Nothing
            Dim o As Object = tabPage(iPage).Rows(iRow)(iColumnIndex)
            If o Is DBNull.Value Then Return Nothing
            If TypeOf o Is Guid Then Return o.ToString()
            Return o
        End Function

        Private Function priPageOf(iRowIndex As Integer) As Integer
            For i As Integer = 0 To 1
                If iFirstRow(i) >= 0 AndAlso iRowIndex >= iFirstRow(i) AndAlso iRowIndex < iFirstRow(i) + iRowsPerPage Then Return i
            Next
            Return -1
        End Function
    End Class

End Namespace
