' Stand-in for the maker's framework Jallavik.Framework (not available): scrollable panel showing the HTML in its Text.

Namespace Jallavik.Framework.UI.Html

    Public Class NavigatingCancelEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Public Sub New(sHref As String)
            Href = sHref
        End Sub

        ''' <summary>The href of the link clicked.</summary>
        Public ReadOnly Property Href As String
    End Class

    ''' <summary>
    ''' Shows the HTML document held in Text (see HtmlLayout for what it draws), scrolling vertically. A click on a
    ''' link raises Navigating; unless a handler cancels it, the link is handed to BaseApp.OpenURL.
    ''' </summary>
    Public Class HtmlPanel
        Inherits ScrollableControl

        Private mLayout As HtmlLayout
        Private mLaidOutWidth As Integer = -1

        Public Event Navigating As EventHandler(Of NavigatingCancelEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            AutoScroll = True
            ' Never an empty scroll area: Mono makes a scroll bar's Maximum the area size - 1, and -1 makes its next
            ' Value = 0 throw while the panel is squeezed to nothing during a window's layout.
            AutoScrollMinSize = New Size(1, 1)
        End Sub

        ''' <summary>The CSS the current document linked or held.</summary>
        Friend ReadOnly Property StyleSheet As String
            Get
                Return If(mLayout Is Nothing, String.Empty, mLayout.StyleSheet)
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            mLayout = New HtmlLayout(Text, String.Empty)
            mLaidOutWidth = -1
            priLayout()
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            priLayout()
        End Sub

        ''' <summary>
        ''' Lays the document out at the width inside the scroll bar; a second pass follows when showing or hiding the
        ''' scroll bar changed that width.
        ''' </summary>
        Private Sub priLayout()
            If mLayout Is Nothing Then Exit Sub
            For iPass As Integer = 1 To 2
                Dim iWidth As Integer = Math.Max(1, DisplayRectangle.Width)
                If iWidth = mLaidOutWidth Then Exit For
                mLaidOutWidth = iWidth
                Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                    mLayout.Layout(g, Font, ForeColor, iWidth)
                End Using
                AutoScrollMinSize = New Size(1, Math.Max(1, CInt(Math.Ceiling(mLayout.Height))))
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Using br As New SolidBrush(If(mLayout Is Nothing OrElse mLayout.BackColor.IsEmpty, BackColor, mLayout.BackColor))
                e.Graphics.FillRectangle(br, ClientRectangle)
            End Using
            If mLayout IsNot Nothing Then mLayout.Paint(e.Graphics, AutoScrollPosition)
            MyBase.OnPaint(e)
        End Sub

        Private Function priHrefAt(pt As Point) As String
            If mLayout Is Nothing Then Return Nothing
            Return mLayout.HrefAt(New PointF(pt.X - AutoScrollPosition.X, pt.Y - AutoScrollPosition.Y))
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Cursor = If(priHrefAt(e.Location) Is Nothing, Cursors.Default, Cursors.Hand)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim sHref As String = priHrefAt(e.Location)
            If e.Button <> MouseButtons.Left OrElse sHref Is Nothing Then Exit Sub
            Dim ev As New NavigatingCancelEventArgs(sHref)
            RaiseEvent Navigating(Me, ev)
            If Not ev.Cancel Then Jallavik.Framework.App.BaseApp.OpenURL(sHref)
        End Sub
    End Class

End Namespace
