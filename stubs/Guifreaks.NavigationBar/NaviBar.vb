' Stand-in for the third-party Guifreaks NavigationBar library (Guifreaks.NavigationBar, not available): the Outlook-style bar.
Namespace Guifreaks.NavigationBar

    ''' <summary>Colour set of the bar (see Guifreaks.Common.ColorTable).</summary>
    Public Enum NaviLayoutStyle
        Office2007Blue = 0
        Office2007Silver = 1
        Office2007Black = 2
        OfficeSharePointOutlookWebApp = 3
    End Enum

    ''' <summary>Look of the bar, given as a NaviLayoutStyle number.</summary>
    Public Enum NavigationBarStyle
        OfficeSharePointOutlookWebApp = 3
    End Enum

    Public Class NaviBandEventArgs
        Inherits EventArgs

        Public ReadOnly Property NewActiveBand As NaviBand

        Public Sub New(ByVal band As NaviBand)
            NewActiveBand = band
        End Sub
    End Class

    ''' <summary>Orders bands by their Order value.</summary>
    Public Class NaviBandOrderComparer
        Implements IComparer(Of NaviBand)

        Public Function Compare(ByVal x As NaviBand, ByVal y As NaviBand) As Integer Implements IComparer(Of NaviBand).Compare
            Return x.Order.CompareTo(y.Order)
        End Function
    End Class

    ''' <summary>The bands of a bar, in button order; sorting them lays the bar out again.</summary>
    Public Class NaviBandCollection
        Inherits List(Of NaviBand)

        Private ReadOnly navOwner As NaviBar

        Friend Sub New(ByVal nav As NaviBar)
            navOwner = nav
        End Sub

        Public Shadows Sub Sort(ByVal comparer As IComparer(Of NaviBand))
            MyBase.Sort(comparer)
            navOwner.PerformLayout()
        End Sub
    End Class

    ''' <summary>
    ''' Outlook-style navigation bar. The NaviBand controls added to it are its bands: a header
    ''' shows the active band's text and the collapse button, the active band fills the middle, and
    ''' the bottom holds one large button per band up to VisibleLargeButtons, then a strip of small
    ''' buttons for the others (and the more-options button). A click on a button makes its band
    ''' active; collapsing shrinks the bar to a column of buttons.
    ''' </summary>
    Public Class NaviBar
        Inherits Control
        Implements ISupportInitialize

        Private Const HEADER_HEIGHT As Integer = 27
        Private Const BUTTON_HEIGHT As Integer = 32
        Private Const GRIP_HEIGHT As Integer = 7
        Private Const SMALL_WIDTH As Integer = 26
        Private Const COLLAPSED_WIDTH As Integer = 32

        Private ReadOnly colBands As NaviBandCollection
        Private bandActive As NaviBand
        Private boCollapsed As Boolean
        Private iExpandedWidth As Integer
        Private enLayoutStyle As NaviLayoutStyle
        Private iVisibleLargeButtons As Integer = 3
        Private boShowMoreOptionsButton As Boolean = True
        Private boInit As Boolean
        Private ReadOnly lsButtons As New List(Of KeyValuePair(Of Rectangle, NaviBand))
        Private rToggle, rMore, rGrip, rHot As Rectangle
        Friend Colors As Common.ColorTable = Common.ColorTable.FromStyle(0)

        Public Event ActiveBandChanging As EventHandler(Of NaviBandEventArgs)

        Public Sub New(ByVal container As IContainer)
            colBands = New NaviBandCollection(Me)
            If container IsNot Nothing Then container.Add(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

#Region "Properties"
        Public ReadOnly Property Bands As NaviBandCollection
            Get
                Return colBands
            End Get
        End Property

        ''' <summary>The band shown in the bar; a change raises ActiveBandChanging first.</summary>
        Public Property ActiveBand As NaviBand
            Get
                Return bandActive
            End Get
            Set(ByVal value As NaviBand)
                If value Is bandActive Then Return
                RaiseEvent ActiveBandChanging(Me, New NaviBandEventArgs(value))
                bandActive = value
                PerformLayout()
            End Set
        End Property

        ''' <summary>Collapsing keeps the width and narrows the bar to its buttons; expanding gives the width back.</summary>
        Public Property Collapsed As Boolean
            Get
                Return boCollapsed
            End Get
            Set(ByVal value As Boolean)
                If value = boCollapsed Then Return
                boCollapsed = value
                If value Then
                    iExpandedWidth = Width
                    Width = COLLAPSED_WIDTH
                ElseIf iExpandedWidth > 0 Then
                    Width = iExpandedWidth
                End If
                PerformLayout()
            End Set
        End Property

        Public Property LayoutStyle As NaviLayoutStyle
            Get
                Return enLayoutStyle
            End Get
            Set(ByVal value As NaviLayoutStyle)
                enLayoutStyle = value
                Colors = Common.ColorTable.FromStyle(value)
                Invalidate(True)
            End Set
        End Property

        Public Property VisibleLargeButtons As Integer
            Get
                Return iVisibleLargeButtons
            End Get
            Set(ByVal value As Integer)
                iVisibleLargeButtons = Math.Max(0, value)
                PerformLayout()
            End Set
        End Property

        Public Property ShowMoreOptionsButton As Boolean
            Get
                Return boShowMoreOptionsButton
            End Get
            Set(ByVal value As Boolean)
                boShowMoreOptionsButton = value
                PerformLayout()
            End Set
        End Property
#End Region

#Region "Bands"
        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim band = TryCast(e.Control, NaviBand)
            If band IsNot Nothing AndAlso Not colBands.Contains(band) Then
                colBands.Add(band)
                If bandActive Is Nothing Then bandActive = band
                PerformLayout()
            End If
        End Sub

        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim band = TryCast(e.Control, NaviBand)
            If band IsNot Nothing Then
                colBands.Remove(band)
                If bandActive Is band Then bandActive = Nothing
                PerformLayout()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            boInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            boInit = False
            PerformLayout()
        End Sub
#End Region

#Region "Layout and painting"
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If boInit Then Return
            lsButtons.Clear()
            rMore = Rectangle.Empty
            Dim lsShown = colBands.Where(Function(b) b.Visible).ToList
            Dim w = ClientSize.Width, y = ClientSize.Height - 1
            If boCollapsed Then
                For i = lsShown.Count - 1 To 0 Step -1
                    y -= BUTTON_HEIGHT
                    lsButtons.Insert(0, New KeyValuePair(Of Rectangle, NaviBand)(New Rectangle(1, y, w - 2, BUTTON_HEIGHT), lsShown(i)))
                Next
                rGrip = Rectangle.Empty
                rToggle = New Rectangle(1, 1, w - 2, HEADER_HEIGHT - 2)
            Else
                Dim iLarge = Math.Min(iVisibleLargeButtons, lsShown.Count)
                If lsShown.Count > iLarge OrElse boShowMoreOptionsButton Then
                    y -= BUTTON_HEIGHT
                    Dim x = 1
                    For i = iLarge To lsShown.Count - 1
                        lsButtons.Add(New KeyValuePair(Of Rectangle, NaviBand)(New Rectangle(x, y, SMALL_WIDTH, BUTTON_HEIGHT), lsShown(i)))
                        x += SMALL_WIDTH
                    Next
                    If boShowMoreOptionsButton Then rMore = New Rectangle(w - 1 - SMALL_WIDTH, y, SMALL_WIDTH, BUTTON_HEIGHT)
                End If
                For i = iLarge - 1 To 0 Step -1
                    y -= BUTTON_HEIGHT
                    lsButtons.Insert(0, New KeyValuePair(Of Rectangle, NaviBand)(New Rectangle(1, y, w - 2, BUTTON_HEIGHT), lsShown(i)))
                Next
                y -= GRIP_HEIGHT
                rGrip = New Rectangle(1, y, w - 2, GRIP_HEIGHT)
                rToggle = New Rectangle(w - HEADER_HEIGHT, 1, HEADER_HEIGHT - 2, HEADER_HEIGHT - 2)
            End If
            Dim rBand = New Rectangle(1, HEADER_HEIGHT, Math.Max(0, w - 2), Math.Max(0, y - HEADER_HEIGHT))
            For Each band In colBands
                Dim boShow = band Is bandActive AndAlso band.Visible AndAlso Not boCollapsed
                If boShow Then band.Bounds = rBand
                band.SetShown(boShow)
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics, w = ClientSize.Width
            g.Clear(Colors.ButtonBottom)
            Common.ColorTable.FillGradient(g, New Rectangle(0, 0, w, HEADER_HEIGHT), Colors.HeaderTop, Colors.HeaderBottom)
            Using fntBold As New Font(Font.FontFamily, Font.Size + 2, FontStyle.Bold), pen As New Pen(Colors.Border)
                If Not boCollapsed AndAlso bandActive IsNot Nothing Then
                    TextRenderer.DrawText(g, bandActive.Text, fntBold, New Rectangle(6, 0, rToggle.Left - 6, HEADER_HEIGHT), Colors.Text, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                End If
                priDrawChevron(g, rToggle, If(boCollapsed, 1, -1))
                Common.ColorTable.FillGradient(g, rGrip, Colors.HeaderTop, Colors.HeaderBottom)
                For Each kv In lsButtons
                    Dim r = kv.Key, band = kv.Value
                    If band Is bandActive Then
                        Common.ColorTable.FillGradient(g, r, Colors.ActiveTop, Colors.ActiveBottom)
                    ElseIf r = rHot Then
                        Common.ColorTable.FillGradient(g, r, Colors.HotTop, Colors.HotBottom)
                    Else
                        Common.ColorTable.FillGradient(g, r, Colors.ButtonTop, Colors.ButtonBottom)
                    End If
                    Dim boLarge = r.Width > SMALL_WIDTH AndAlso Not boCollapsed
                    Dim img = If(boLarge, If(band.LargeImage, band.SmallImage), If(band.SmallImage, band.LargeImage))
                    Dim sz = If(boLarge, 24, 16)
                    If img IsNot Nothing Then g.DrawImage(img, If(boLarge, r.Left + 6, r.Left + (r.Width - sz) \ 2), r.Top + (r.Height - sz) \ 2, sz, sz)
                    If boLarge Then
                        TextRenderer.DrawText(g, band.Text, fntBold, New Rectangle(r.Left + 36, r.Top, r.Width - 40, r.Height), Colors.Text, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                    End If
                    g.DrawLine(pen, r.Left, r.Top, r.Right, r.Top)
                Next
                If Not rMore.IsEmpty Then
                    Common.ColorTable.FillGradient(g, rMore, If(rMore = rHot, Colors.HotTop, Colors.ButtonTop), If(rMore = rHot, Colors.HotBottom, Colors.ButtonBottom))
                    priDrawChevron(g, rMore, 1)
                End If
                g.DrawRectangle(pen, 0, 0, w - 1, ClientSize.Height - 1)
                g.DrawLine(pen, 0, HEADER_HEIGHT - 1, w, HEADER_HEIGHT - 1)
            End Using
        End Sub

        ''' <summary>Two small arrows pointing left (iDirection -1) or right/down (1), centred in r.</summary>
        Private Sub priDrawChevron(ByVal g As Graphics, ByVal r As Rectangle, ByVal iDirection As Integer)
            Dim cx = r.Left + r.Width \ 2, cy = r.Top + r.Height \ 2
            Using pen As New Pen(Colors.Text, 2)
                For Each dx In {-3, 2}
                    g.DrawLines(pen, {New Point(cx + dx - 2 * iDirection, cy - 4), New Point(cx + dx + 2 * iDirection, cy), New Point(cx + dx - 2 * iDirection, cy + 4)})
                Next
            End Using
        End Sub
#End Region

#Region "Mouse"
        Private Function priButtonAt(ByVal pt As Point) As KeyValuePair(Of Rectangle, NaviBand)
            Return lsButtons.FirstOrDefault(Function(kv) kv.Key.Contains(pt))
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim r = priButtonAt(e.Location).Key
            If rMore.Contains(e.Location) Then r = rMore
            If r <> rHot Then
                rHot = r
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            rHot = Rectangle.Empty
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            If rToggle.Contains(e.Location) Then
                Collapsed = Not Collapsed
            ElseIf rMore.Contains(e.Location) Then
                Dim mnu As New ContextMenuStrip
                For Each band In colBands
                    Dim b = band
                    Dim mi As New ToolStripMenuItem(band.Text, band.SmallImage, Sub() b.Visible = Not b.Visible) With {.Checked = band.Visible}
                    mnu.Items.Add(mi)
                Next
                mnu.Show(Me, New Point(rMore.Right, rMore.Top), ToolStripDropDownDirection.AboveRight)
            Else
                Dim band = priButtonAt(e.Location).Value
                If band IsNot Nothing Then ActiveBand = band
            End If
        End Sub
#End Region

    End Class

End Namespace
