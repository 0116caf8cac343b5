' Draws a panel picture in each cell of a DataGridViewPannelloColumn. Paint first lets the base
' cell paint, then builds an off-screen bitmap the size of the cell. It fills the bitmap with the
' selection colour or white, centres the Pannello1 or Pannello2 resource according to the integer
' value, and for value 2 writes the column's Kemler and ONU text on it. The bitmap is then copied
' onto the grid and the border is drawn last. The text, font and format come from the owning
' column, so every value-2 cell in a column shows the same strings.
Imports System.Drawing
Imports System.Windows.Forms

Namespace UI
    Public Class DataGridViewPannelloCell
        Inherits DataGridViewCell

        ''' <remarks>value rappresenta il tipo di pannello da disegnare
        ''' 0 -> no immagine
        ''' 1 -> pannello da 100 cm
        ''' 2 -> pannello da 120 cm
        ''' </remarks>
        Protected Overloads Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal cellBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal cellState As System.Windows.Forms.DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)

            ' Paint the base first, and then the panel.
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, _
                formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)

            ' Inizializza immagine a grandezza cella
            Dim imgBuffer As Image = New Bitmap(cellBounds.Width, cellBounds.Height)
            ' All drawing goes into this bitmap. Because the bitmap is exactly the cell's size,
            ' DrawImage copies it one to one into cellBounds.
            Dim imgGraph As Graphics = Graphics.FromImage(imgBuffer)

            ' Sfondo
            If (cellState And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
                ' Selected state is tested as a bit flag. Selected cells take
                ' cellStyle.SelectionBackColor, and all others are plain white whatever
                ' cellStyle.BackColor says.
                imgGraph.Clear(cellStyle.SelectionBackColor)
            Else
                imgGraph.Clear(Color.White)
            End If

            ' A Nothing value leaves only the background. Other values go through CInt, and
            ' anything except 1 or 2, including 0, also leaves only the background.
            If Not (value Is Nothing) Then

                ' Calcolo coordinte centrali 
                Dim dX As Integer = (cellBounds.Width() - My.Resources.Pannello1.Width()) / 2
                ' Both images are placed using offsets taken from Pannello1's size. The "/" gives
                ' a Double that is rounded to Integer with half-to-even rounding. For example, a
                ' 201-wide cell and a 100-wide image give 101/2 = 50.5, which rounds to 50. If the
                ' cell is smaller than the image, the offset is negative and the image is clipped.
                Dim dY As Integer = (cellBounds.Height() - My.Resources.Pannello1.Height()) / 2

                ' Sceglie dimensione immagine
                If CInt(value) = 1 Then
                    imgGraph.DrawImageUnscaled(My.Resources.Pannello1, dX, dY)
                ElseIf CInt(value) = 2 Then
                    imgGraph.DrawImageUnscaled(My.Resources.Pannello2, dX, dY)
                    ' The text x is the cell centre, which works with the column's Center
                    ' alignment. Kemler is drawn from 40 px above the vertical centre and ONU from
                    ' 5 px below it; with Near line alignment these are the tops of the text. For
                    ' a cell 150 high, iY = 35 and iY1 = 80.
                    Dim iX As Integer = cellBounds.Width() / 2
                    Dim iY As Integer = cellBounds.Height() / 2 - 40
                    Dim iY1 As Integer = cellBounds.Height() / 2 + 5

                    ' Converts OwningColumn to DataGridViewPannelloColumn without an explicit
                    ' cast. If the cell sits in any other column type, this throws
                    ' InvalidCastException.
                    Dim oPannello As DataGridViewPannelloColumn = Me.OwningColumn
                    ' Scrive Kemler
                    If Not String.IsNullOrEmpty(oPannello.Kemler) Then
                        imgGraph.DrawString(oPannello.Kemler, oPannello.FontPannello, Brushes.Black, iX, iY, oPannello.FormatPannello)
                    End If

                    ' Scrive ONU
                    If Not String.IsNullOrEmpty(oPannello.ONU) Then
                        imgGraph.DrawString(oPannello.ONU, oPannello.FontPannello, Brushes.Black, iX, iY1, oPannello.FormatPannello)
                    End If
                End If
            End If

            ' Disegna
            graphics.DrawImage(imgBuffer, cellBounds)
            ' These are disposed only after DrawImage has copied the buffer onto the grid.
            imgGraph.Dispose()
            imgBuffer.Dispose()

            ' Disegan cornice 
            MyBase.PaintBorder(graphics, clipBounds, cellBounds, cellStyle, advancedBorderStyle)
        End Sub

        ''' <summary>
        ''' The value type is always Integer. The setter ignores whatever is assigned.
        ''' </summary>
        Public Overrides Property ValueType() As System.Type
            Get
                Return GetType(Integer)
            End Get
            Set(ByVal value As System.Type)
            End Set
        End Property

        ''' <summary>
        ''' The formatted value type is always reported as String.
        ''' </summary>
        Public Overrides ReadOnly Property FormattedValueType() As System.Type
            Get
                Return GetType(String)
            End Get
        End Property

    End Class
End Namespace
