' Stand-in for the maker's framework Jallavik.Framework (not available): the report engine's page renderer.
' A plain renderer: a title, then each table's rows as "label: value" lines, with the image where a column
' holds one. Layout units are 1/100 inch, as on a printer page.
Imports System.Drawing.Printing
Imports System.IO
Imports Jallavik.Framework.App

Namespace Jallavik.Framework.UI.Reports

    Public Class clReportDocument
        Inherits PrintDocument

        ''' <summary>A4 in 1/100 inch, with the printer's usual one-inch margins.</summary>
        Public Shared ReadOnly A4 As New Size(827, 1169)
        Private Const MARGIN As Integer = 100
        Private Const GAP As Single = 4
        Private Const MAX_IMAGE_HEIGHT As Single = 300

        ' Font sizes in the layout's 1/100 inch (16, 11 and 9 points), so the printer page can be drawn in points.
        Private Shared ReadOnly fntTitle As New Font(FontFamily.GenericSansSerif, 16 / 0.72F, FontStyle.Bold, GraphicsUnit.World)
        Private Shared ReadOnly fntHeading As New Font(FontFamily.GenericSansSerif, 11 / 0.72F, FontStyle.Bold, GraphicsUnit.World)
        Private Shared ReadOnly fntText As New Font(FontFamily.GenericSansSerif, 9 / 0.72F, FontStyle.Regular, GraphicsUnit.World)

        Private Class clItem
            Public Text As String
            Public Font As Font
            Public Picture As Image
            Public Height As Single
        End Class

        Private ReadOnly sTitle As String
        Private ReadOnly dsSource As DataSet
        Private ReadOnly lstItems As New List(Of clItem)
        Private ReadOnly lstPageStarts As New List(Of Integer)
        Private rectLayout As Rectangle
        Private iPrintPage As Integer

        Public Sub New(sTitle As String, dsSource As DataSet)
            Me.sTitle = sTitle
            Me.dsSource = dsSource
            DocumentName = sTitle
        End Sub

        ''' <summary>Area inside the margins of an A4 page.</summary>
        Public Shared ReadOnly Property A4Layout As Rectangle
            Get
                Return New Rectangle(MARGIN, MARGIN, A4.Width - 2 * MARGIN, A4.Height - 2 * MARGIN)
            End Get
        End Property

        Public ReadOnly Property PageCount As Integer
            Get
                Return lstPageStarts.Count
            End Get
        End Property

        ''' <summary>Reads the data again and splits it into pages of the given area; returns the page count.</summary>
        Public Function Paginate(rectLayout As Rectangle) As Integer
            Me.rectLayout = rectLayout
            priBuildItems()
            lstPageStarts.Clear()
            Using bmp As New Bitmap(1, 1)
                bmp.SetResolution(100, 100)
                Using g As Graphics = Graphics.FromImage(bmp)
                    For Each it As clItem In lstItems
                        it.Height = priMeasure(g, it)
                    Next
                End Using
            End Using
            Dim y As Single = rectLayout.Bottom
            For i As Integer = 0 To lstItems.Count - 1
                ' A heading stays with the line after it.
                Dim sNeed As Single = lstItems(i).Height
                If lstItems(i).Font Is fntHeading AndAlso i + 1 < lstItems.Count Then sNeed += lstItems(i + 1).Height
                ' A new page when the item does not fit; an item taller than a page gets a page of its own.
                If y + sNeed > rectLayout.Bottom Then
                    lstPageStarts.Add(i)
                    y = rectLayout.Top
                End If
                y += lstItems(i).Height
            Next
            Return PageCount
        End Function

        ''' <summary>Draws page iPage (0-based) on g, in 1/100 inch.</summary>
        Public Sub DrawPage(g As Graphics, iPage As Integer)
            Dim iEnd As Integer = If(iPage + 1 < lstPageStarts.Count, lstPageStarts(iPage + 1), lstItems.Count)
            Dim y As Single = rectLayout.Top
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.IntersectClip(rectLayout)
            For i As Integer = lstPageStarts(iPage) To iEnd - 1
                priDraw(g, lstItems(i), y)
                y += lstItems(i).Height
            Next
            g.Restore(state)
        End Sub

        ''' <summary>Page iPage as a bitmap of iDpi dots per inch, on a white A4 sheet.</summary>
        Public Function RenderPage(iPage As Integer, iDpi As Integer) As Bitmap
            Dim bmp As New Bitmap(A4.Width * iDpi \ 100, A4.Height * iDpi \ 100)
            ' At 100 dpi a point-sized font matches the 1/100-inch layout; the transform gives the real dpi.
            bmp.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.ScaleTransform(iDpi / 100.0F, iDpi / 100.0F)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                DrawPage(g, iPage)
            End Using
            Return bmp
        End Function

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            Dim ps As PageSettings = DefaultPageSettings
            Paginate(New Rectangle(ps.Margins.Left, ps.Margins.Top,
                                   ps.Bounds.Width - ps.Margins.Left - ps.Margins.Right,
                                   ps.Bounds.Height - ps.Margins.Top - ps.Margins.Bottom))
            iPrintPage = 0
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            ' Mono's printer page draws text in points whatever the page unit (its layout box then clips it away): points, scaled to 1/100 inch.
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
            DrawPage(e.Graphics, iPrintPage)
            iPrintPage += 1
            e.HasMorePages = iPrintPage < PageCount
        End Sub

        Private Sub priBuildItems()
            lstItems.Clear()
            lstItems.Add(New clItem With {.Text = sTitle, .Font = fntTitle})
            If dsSource Is Nothing Then Return
            For Each tab As DataTable In dsSource.Tables
                ' Select() leaves out deleted rows.
                Dim rows() As DataRow = tab.Select()
                If rows.Length = 0 Then Continue For
                lstItems.Add(New clItem With {.Text = BaseApp.GetString(tab.TableName), .Font = fntHeading})
                For Each row As DataRow In rows
                    For Each col As DataColumn In tab.Columns
                        If row.IsNull(col) Then Continue For
                        Dim img As Image = priImage(row(col))
                        If img IsNot Nothing Then
                            lstItems.Add(New clItem With {.Text = col.Caption & ":", .Font = fntText, .Picture = img})
                        Else
                            lstItems.Add(New clItem With {.Text = col.Caption & ": " & priText(row(col)), .Font = fntText})
                        End If
                    Next
                    ' An empty item is the rule between two rows.
                    lstItems.Add(New clItem)
                Next
            Next
        End Sub

        ''' <summary>The image a value holds (an Image or the bytes of one), else Nothing.</summary>
        Private Shared Function priImage(oValue As Object) As Image
            If TypeOf oValue Is Image Then Return DirectCast(oValue, Image)
            If TypeOf oValue Is Byte() Then
                Try
                    Return Image.FromStream(New MemoryStream(DirectCast(oValue, Byte())))
                Catch ex As ArgumentException
                    Return Nothing
                End Try
            End If
            Return Nothing
        End Function

        Private Shared Function priText(oValue As Object) As String
            If TypeOf oValue Is Byte() Then Return "(" & DirectCast(oValue, Byte()).Length & " byte)"
            Return Convert.ToString(oValue)
        End Function

        ''' <summary>Size of an image on the page: its own size, shrunk to the width and to MAX_IMAGE_HEIGHT.</summary>
        Private Function priImageSize(img As Image) As SizeF
            Dim w As Single = img.Width * 100.0F / img.HorizontalResolution
            Dim h As Single = img.Height * 100.0F / img.VerticalResolution
            Dim f As Single = Math.Min(1.0F, Math.Min(rectLayout.Width / w, MAX_IMAGE_HEIGHT / h))
            Return New SizeF(w * f, h * f)
        End Function

        Private Function priMeasure(g As Graphics, it As clItem) As Single
            If it.Text Is Nothing Then Return 3 * GAP
            Dim h As Single = g.MeasureString(it.Text, it.Font, rectLayout.Width).Height + GAP
            If it.Font Is fntTitle Then h += 3 * GAP
            If it.Picture IsNot Nothing Then h += priImageSize(it.Picture).Height + GAP
            Return h
        End Function

        Private Sub priDraw(g As Graphics, it As clItem, y As Single)
            If it.Text Is Nothing Then
                g.DrawLine(Pens.Silver, rectLayout.Left, y + 1.5F * GAP, rectLayout.Right, y + 1.5F * GAP)
                Return
            End If
            Dim sz As SizeF = g.MeasureString(it.Text, it.Font, rectLayout.Width)
            g.DrawString(it.Text, it.Font, Brushes.Black, New RectangleF(rectLayout.Left, y, rectLayout.Width, sz.Height))
            If it.Picture IsNot Nothing Then
                Dim szImg As SizeF = priImageSize(it.Picture)
                g.DrawImage(it.Picture, rectLayout.Left, y + sz.Height + GAP, szImg.Width, szImg.Height)
            End If
        End Sub

    End Class

End Namespace
