' Stand-in for the maker's framework Jallavik.Framework (not available): the report engine's page viewer.
' Shows the pages of a clReportDocument one under the other, fitted to the width, drawn when visible
' (no printer is needed, unlike PrintPreviewControl).
Namespace Jallavik.Framework.UI.Reports

    Public Class ucPageViewer
        Inherits ScrollableControl

        Private Const GAP As Integer = 12
        Private oDocument As clReportDocument
        Private sScale As Single = 1

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = SystemColors.AppWorkspace
        End Sub

        ''' <summary>The document shown; set it again after its data changed to show the new pages.</summary>
        Public Property Document As clReportDocument
            Get
                Return oDocument
            End Get
            Set(value As clReportDocument)
                oDocument = value
                If oDocument IsNot Nothing Then oDocument.Paginate(clReportDocument.A4Layout)
                AutoScrollPosition = Point.Empty
                priLayout()
            End Set
        End Property

        Protected Overrides Sub OnResize(e As System.EventArgs)
            MyBase.OnResize(e)
            priLayout()
        End Sub

        Private Sub priLayout()
            If oDocument Is Nothing Then Return
            Dim iWidth As Integer = ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 2 * GAP
            sScale = Math.Max(0.1F, iWidth / CSng(clReportDocument.A4.Width))
            AutoScrollMinSize = New Size(0, CInt(oDocument.PageCount * (clReportDocument.A4.Height * sScale + GAP) + GAP))
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If oDocument Is Nothing Then Return
            Dim sPageHeight As Single = clReportDocument.A4.Height * sScale
            For i As Integer = 0 To oDocument.PageCount - 1
                Dim rectPage As New RectangleF(GAP, AutoScrollPosition.Y + GAP + i * (sPageHeight + GAP), clReportDocument.A4.Width * sScale, sPageHeight)
                If rectPage.Bottom < 0 OrElse rectPage.Top > ClientSize.Height Then Continue For
                e.Graphics.FillRectangle(Brushes.White, rectPage)
                e.Graphics.DrawRectangle(Pens.Black, rectPage.X, rectPage.Y, rectPage.Width, rectPage.Height)
                Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
                e.Graphics.TranslateTransform(rectPage.X, rectPage.Y)
                e.Graphics.ScaleTransform(sScale, sScale)
                oDocument.DrawPage(e.Graphics, i)
                e.Graphics.Restore(state)
            Next
        End Sub

    End Class

End Namespace
