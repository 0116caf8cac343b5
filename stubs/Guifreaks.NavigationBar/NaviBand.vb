' Stand-in for the third-party Guifreaks NavigationBar library (Guifreaks.NavigationBar, not available): a band and a collapsible group.
Namespace Guifreaks.NavigationBar

    ''' <summary>
    ''' One band of a NaviBar: its button shows Text with LargeImage or SmallImage, and its
    ''' ClientArea holds the controls shown while it is the active band. Visible hides the band
    ''' and its button; the bar itself shows only the active band.
    ''' </summary>
    Public Class NaviBand
        Inherits Control

        Private ReadOnly panClient As New Panel With {.Dock = DockStyle.Fill, .BackColor = Color.White}
        Private boVisible As Boolean = True
        Private imgLarge, imgSmall As Image

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
            Controls.Add(panClient)
        End Sub

        Public ReadOnly Property ClientArea As Panel
            Get
                Return panClient
            End Get
        End Property

        Public Property LargeImage As Image
            Get
                Return imgLarge
            End Get
            Set(ByVal value As Image)
                imgLarge = value
                priRefreshBar()
            End Set
        End Property

        Public Property SmallImage As Image
            Get
                Return imgSmall
            End Get
            Set(ByVal value As Image)
                imgSmall = value
                priRefreshBar()
            End Set
        End Property

        ''' <summary>Position among the bands once they are sorted with NaviBandOrderComparer.</summary>
        Public Property Order As Integer

        Public Shadows Property Visible As Boolean
            Get
                Return boVisible
            End Get
            Set(ByVal value As Boolean)
                boVisible = value
                If Parent IsNot Nothing Then Parent.PerformLayout() Else MyBase.Visible = value
            End Set
        End Property

        Friend Sub SetShown(ByVal boShow As Boolean)
            MyBase.Visible = boShow
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            priRefreshBar()
        End Sub

        Private Sub priRefreshBar()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' A group with a caption header (the top Padding): a left click on the header folds the group
    ''' to its header or opens it again to ExpandedHeight, a right click shows
    ''' HeaderContextMenuStrip; either then raises HeaderMouseClick.
    ''' </summary>
    Public Class NaviGroup
        Inherits Panel
        Implements ISupportInitialize

        Private sCaption As String = String.Empty
        Private boExpanded As Boolean = True
        Private iExpandedHeight As Integer = 100
        Private boToggling As Boolean

        Public Event HeaderMouseClick As MouseEventHandler

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
            Padding = New Padding(1, 22, 1, 1)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Property Caption As String
            Get
                Return sCaption
            End Get
            Set(ByVal value As String)
                sCaption = If(value, String.Empty)
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property Expanded As Boolean
            Get
                Return boExpanded
            End Get
        End Property

        ''' <summary>Height of the open group; follows the Height given while the group is open.</summary>
        Public Property ExpandedHeight As Integer
            Get
                Return iExpandedHeight
            End Get
            Set(ByVal value As Integer)
                iExpandedHeight = value
                If boExpanded Then Height = value
            End Set
        End Property

        Public Property HeaderContextMenuStrip As ContextMenuStrip

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If boExpanded AndAlso Not boToggling Then iExpandedHeight = Height
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Y >= Padding.Top Then Return
            If e.Button = MouseButtons.Left Then
                boToggling = True
                boExpanded = Not boExpanded
                Height = If(boExpanded, iExpandedHeight, Padding.Top)
                boToggling = False
                Invalidate()
            ElseIf e.Button = MouseButtons.Right AndAlso HeaderContextMenuStrip IsNot Nothing Then
                HeaderContextMenuStrip.Show(Me, e.Location)
            End If
            RaiseEvent HeaderMouseClick(Me, e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim nav As Control = Parent
            While nav IsNot Nothing AndAlso TypeOf nav IsNot NaviBar
                nav = nav.Parent
            End While
            Dim clr = If(nav Is Nothing, Common.ColorTable.FromStyle(0), DirectCast(nav, NaviBar).Colors)
            Dim g = e.Graphics, r = New Rectangle(0, 0, Width, Padding.Top)
            Common.ColorTable.FillGradient(g, r, clr.HeaderTop, clr.HeaderBottom)
            Using fnt As New Font(Font, FontStyle.Bold), pen As New Pen(clr.Border), br As New SolidBrush(clr.Text)
                TextRenderer.DrawText(g, sCaption, fnt, New Rectangle(6, 0, Width - 26, r.Height), clr.Text, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                Dim cx = Width - 12, cy = r.Height \ 2, d = If(boExpanded, -1, 1)
                g.FillPolygon(br, {New Point(cx - 4, cy - 2 * d), New Point(cx + 4, cy - 2 * d), New Point(cx, cy + 2 * d)})
                g.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
                g.DrawLine(pen, 0, r.Height - 1, Width, r.Height - 1)
            End Using
        End Sub
    End Class

End Namespace
