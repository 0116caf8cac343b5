' Stand-in for the maker's framework Jallavik.Framework (not available): grid with a single-choice radio-button column.

Namespace Jallavik.Framework.UI.Grid

    ''' <summary>
    ''' DataGridView that hosts DataGridViewSingleRadioButtonColumn: a click on a radio cell checks that row (and
    ''' clears the others) before CellClick reaches the form, also when the grid is read-only.
    ''' </summary>
    Public Class DataGridViewSpecial
        Inherits DataGridView

        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim colRadio = TryCast(Columns(e.ColumnIndex), DataGridViewSingleRadioButtonColumn)
                If colRadio IsNot Nothing Then colRadio.CheckedRow = e.RowIndex
            End If
            MyBase.OnCellClick(e)
        End Sub

        ''' <summary>
        ''' Mono's base cell painting also draws the formatted value as text (.NET's draws nothing) and throws for the
        ''' program's own cell kinds built right on DataGridViewCell (panel cells): for them that part is left out.
        ''' </summary>
        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.Handled OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
            Dim tCell As Type = Rows(e.RowIndex).Cells(e.ColumnIndex).GetType()
            If tCell.BaseType Is GetType(DataGridViewCell) AndAlso tCell.Assembly IsNot GetType(DataGridViewCell).Assembly Then
                e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
                e.Handled = True
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Column of radio buttons of which one row at most is checked. A checked cell holds "Selected", an unchecked
    ''' one String.Empty.
    ''' </summary>
    Public Class DataGridViewSingleRadioButtonColumn
        Inherits DataGridViewColumn

        Friend Const CHECKED_VALUE As String = "Selected"
        Private iCheckedRow As Integer = -1

        Public Sub New()
            MyBase.New(New DataGridViewSingleRadioButtonCell)
        End Sub

        ''' <summary>Index of the checked row (-1: none). Setting it checks that row and clears the others.</summary>
        Public Property CheckedRow As Integer
            Get
                If DataGridView Is Nothing Then Return iCheckedRow
                For Each r As DataGridViewRow In DataGridView.Rows
                    If Not r.IsNewRow AndAlso Not String.IsNullOrEmpty(TryCast(r.Cells(Index).Value, String)) Then Return r.Index
                Next
                Return -1
            End Get
            Set(value As Integer)
                iCheckedRow = value
                If DataGridView Is Nothing Then Exit Property
                For Each r As DataGridViewRow In DataGridView.Rows
                    If Not r.IsNewRow Then r.Cells(Index).Value = If(r.Index = value, CHECKED_VALUE, String.Empty)
                Next
            End Set
        End Property
    End Class

    ''' <summary>Cell drawing a radio button, checked when its value is a non-empty string.</summary>
    Friend Class DataGridViewSingleRadioButtonCell
        Inherits DataGridViewTextBoxCell

        Public Overrides ReadOnly Property ValueType As Type
            Get
                Return GetType(String)
            End Get
        End Property

        Protected Overrides Sub Paint(g As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer,
                                      cellState As DataGridViewElementStates, value As Object, formattedValue As Object,
                                      errorText As String, cellStyle As DataGridViewCellStyle,
                                      advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
            MyBase.Paint(g, clipBounds, cellBounds, rowIndex, cellState, Nothing, String.Empty, errorText, cellStyle,
                         advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
            Dim iSize As Integer = 13
            Dim rcGlyph As New Rectangle(cellBounds.X + (cellBounds.Width - iSize) \ 2, cellBounds.Y + (cellBounds.Height - iSize) \ 2, iSize, iSize)
            Dim boChecked As Boolean = Not String.IsNullOrEmpty(TryCast(value, String))
            ControlPaint.DrawRadioButton(g, rcGlyph, If(boChecked, ButtonState.Checked, ButtonState.Normal))
        End Sub
    End Class

End Namespace
