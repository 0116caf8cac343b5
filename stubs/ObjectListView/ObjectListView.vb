' Stand-in for the third-party ObjectListView library (BrightIdeasSoftware, not available): a ListView that lists objects.
Namespace BrightIdeasSoftware

    ''' <summary>
    ''' Lists the objects given to SetObjects, one row each, the columns showing their AspectName
    ''' values. A header click or Sort orders the rows; with ShowGroups the rows are grouped by the
    ''' sort column's group key. The right-click menus (commands, filter, column selection) and the
    ''' theme switches are kept as settings only.
    ''' </summary>
    Public Class ObjectListView
        Inherits ListView
        Implements ISupportInitialize

        Public Enum ColumnSelectBehaviour
            None
            Submenu
        End Enum

        Private ReadOnly lsAllColumns As New List(Of OLVColumn)
        Private objObjects As IEnumerable
        Private colSort As OLVColumn
        Private enSortOrder As SortOrder = SortOrder.None
        Private boShowGroups As Boolean = True
        Private iRowHeight As Integer = -1
        Private boInit As Boolean
        Private boBuilding As Boolean
        Private objPendingSelection As Object
        Private ReadOnly labOverlay As New Label With {.AutoSize = True, .Visible = False, .Padding = New Padding(4),
                                                      .BackColor = Color.FromArgb(255, 255, 225), .ForeColor = Color.DimGray}
        Private Shared ReadOnly objNullKey As New Object

        Public Sub New()
            OverlayText = New TextOverlay With {.Changed = AddressOf priPlaceOverlay}
            OverlayImage = New ImageOverlay
            Controls.Add(labOverlay)
        End Sub

#Region "Properties"
        Public ReadOnly Property AllColumns As List(Of OLVColumn)
            Get
                Return lsAllColumns
            End Get
        End Property

        Public ReadOnly Property OverlayText As TextOverlay
        Public ReadOnly Property OverlayImage As ImageOverlay

        Public Shadows Property ShowGroups As Boolean
            Get
                Return boShowGroups
            End Get
            Set(ByVal value As Boolean)
                If value <> boShowGroups Then
                    boShowGroups = value
                    BuildList()
                End If
            End Set
        End Property

        ''' <summary>Height of the rows in Details view, given by an image list of that height.</summary>
        Public Property RowHeight As Integer
            Get
                Return iRowHeight
            End Get
            Set(ByVal value As Integer)
                iRowHeight = value
                If value > 0 AndAlso (SmallImageList Is Nothing OrElse SmallImageList.ImageSize.Height < value) Then
                    SmallImageList = New ImageList With {.ImageSize = New Size(1, Math.Min(value, 256))}
                End If
            End Set
        End Property

        ''' <summary>
        ''' The row object of the single selected row, or Nothing; setting it selects that row only.
        ''' A selection made before the window exists is made again when it is created.
        ''' </summary>
        Public Property SelectedObject As Object
            Get
                If Not IsHandleCreated AndAlso objPendingSelection IsNot Nothing Then Return objPendingSelection
                Dim item = SelectedItem
                Return If(item Is Nothing, Nothing, item.RowObject)
            End Get
            Set(ByVal value As Object)
                objPendingSelection = If(IsHandleCreated, Nothing, value)
                For Each item As OLVListItem In Items
                    item.Selected = value IsNot Nothing AndAlso Object.Equals(item.RowObject, value)
                    If item.Selected Then item.Focused = True : item.EnsureVisible()
                Next
            End Set
        End Property

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            If objPendingSelection IsNot Nothing Then SelectedObject = objPendingSelection
        End Sub

        Public ReadOnly Property SelectedItem As OLVListItem
            Get
                If SelectedIndices.Count <> 1 Then Return Nothing
                Return DirectCast(Items(SelectedIndices(0)), OLVListItem)
            End Get
        End Property

        Public Property UseCustomSelectionColors As Boolean
        Public Property HighlightBackgroundColor As Color = SystemColors.Highlight
        Public Property UnfocusedHighlightBackgroundColor As Color = SystemColors.Control
        Public Property TintSortColumn As Boolean
        Public Property SelectedColumnTint As Color = Color.FromArgb(15, 196, 222, 255)
        Public Property ShowSortIndicators As Boolean = True
        Public Property SortGroupItemsByPrimaryColumn As Boolean = True
        Public Property SelectColumnsOnRightClickBehaviour As ColumnSelectBehaviour
        Public Property ShowCommandMenuOnRightClick As Boolean
        Public Property ShowFilterMenuOnRightClick As Boolean = True
        ''' <summary>
        ''' Only stored, so no row is ever hidden in this stub, whereas ObjectListView with
        ''' UseFiltering on shows only the rows that pass its ModelFilter and AdditionalFilter.
        ''' </summary>
        Public Property UseFiltering As Boolean
        ''' <summary>
        ''' Only stored, so no column header gets a filter glyph here, whereas ObjectListView marks
        ''' the header of each filtered column when this is on.
        ''' </summary>
        Public Property UseFilterIndicator As Boolean
        Public Property HeaderUsesThemes As Boolean = True
        Public Property UseExplorerTheme As Boolean
        ''' <summary>
        ''' Only stored, so the row under the mouse is drawn like any other here, whereas
        ''' ObjectListView draws it with its HotItemStyle when this is on.
        ''' </summary>
        Public Property UseHotItem As Boolean
        Public Property ShowHeaderInAllViews As Boolean = True
#End Region

#Region "Objects and order"
        Public Sub SetObjects(ByVal collection As IEnumerable)
            objObjects = collection
            BuildList()
        End Sub

        Public Overloads Sub Sort(ByVal columnToSort As OLVColumn, ByVal order As SortOrder)
            colSort = columnToSort
            enSortOrder = order
            BuildList()
        End Sub

        Protected Overrides Sub OnColumnClick(ByVal e As ColumnClickEventArgs)
            MyBase.OnColumnClick(e)
            Dim col = TryCast(Columns(e.Column), OLVColumn)
            If col IsNot Nothing Then
                Sort(col, If(col Is colSort AndAlso enSortOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending))
            End If
        End Sub

        ''' <summary>
        ''' Remakes every row from the objects: sorted by the sort column, grouped when ShowGroups
        ''' is on and the group column (sort column, else the first) is Groupable. The selected
        ''' object stays selected.
        ''' </summary>
        Friend Sub BuildList()
            If boInit Then Return
            If lsAllColumns.Count = 0 Then lsAllColumns.AddRange(Columns.OfType(Of OLVColumn))
            Dim colPrimary = If(Columns.Count > 0, TryCast(Columns(0), OLVColumn), lsAllColumns.FirstOrDefault)
            Dim colGroup = If(colSort, colPrimary)
            Dim boGroups = boShowGroups AndAlso colGroup IsNot Nothing AndAlso colGroup.Groupable AndAlso View <> View.List
            Dim oSelected = SelectedObject

            Dim lsRows As New List(Of Object)
            If TypeOf objObjects Is IList Then
                ' By index: a DataView hands out the same DataRowView objects only through its indexer.
                Dim lst = DirectCast(objObjects, IList)
                For i = 0 To lst.Count - 1
                    lsRows.Add(lst(i))
                Next
            ElseIf objObjects IsNot Nothing Then
                For Each o In objObjects
                    lsRows.Add(o)
                Next
            End If
            Dim iSign = If(enSortOrder = SortOrder.Descending, -1, 1)
            Dim colOrder = If(boGroups AndAlso SortGroupItemsByPrimaryColumn, colPrimary, colSort)
            If colOrder IsNot Nothing AndAlso (enSortOrder <> SortOrder.None OrElse colOrder IsNot colSort) Then
                lsRows = lsRows.OrderBy(Function(o) colOrder.GetValue(o), New ValueComparer(iSign)).ToList
            End If

            boBuilding = True
            BeginUpdate()
            Try
                Items.Clear()
                Groups.Clear()
                Dim dicGroups As New Dictionary(Of Object, ListViewGroup)
                If boGroups Then
                    Dim keys = lsRows.Select(Function(o) If(colGroup.GetGroupKey(o), objNullKey)).Distinct.ToList
                    If colSort IsNot Nothing AndAlso enSortOrder <> SortOrder.None Then
                        keys = keys.OrderBy(Function(k) If(k Is objNullKey, Nothing, k), New ValueComparer(iSign)).ToList
                    End If
                    For Each key In keys
                        Dim grp As New ListViewGroup(colGroup.GetGroupTitle(If(key Is objNullKey, Nothing, key)))
                        Groups.Add(grp)
                        dicGroups(key) = grp
                    Next
                End If
                MyBase.ShowGroups = boGroups
                Dim lsItems As New List(Of ListViewItem)(lsRows.Count)
                For Each o In lsRows
                    Dim item = priMakeItem(o)
                    If boGroups Then item.Group = dicGroups(If(colGroup.GetGroupKey(o), objNullKey))
                    lsItems.Add(item)
                Next
                Items.AddRange(lsItems.ToArray)
                If oSelected IsNot Nothing Then SelectedObject = oSelected
            Finally
                EndUpdate()
                boBuilding = False
            End Try
            priPlaceOverlay()
        End Sub

        Private Function priMakeItem(ByVal o As Object) As OLVListItem
            Dim item As New OLVListItem(o)
            For i = 0 To Columns.Count - 1
                Dim col = TryCast(Columns(i), OLVColumn)
                Dim sText = String.Empty
                If col IsNot Nothing AndAlso (i = 0 OrElse View <> View.Tile OrElse col.IsTileViewColumn) Then sText = col.GetStringValue(o)
                If i = 0 Then item.Text = sText Else item.SubItems.Add(sText)
            Next
            Dim colFirst = If(Columns.Count > 0, TryCast(Columns(0), OLVColumn), Nothing)
            If colFirst IsNot Nothing AndAlso colFirst.ImageGetter IsNot Nothing Then
                Dim img = colFirst.ImageGetter(o)
                If TypeOf img Is String Then
                    item.ImageKey = CStr(img)
                ElseIf img IsNot Nothing AndAlso IsNumeric(img) Then
                    item.ImageIndex = CInt(img)
                End If
            End If
            Return item
        End Function

        ''' <summary>Orders values: Nothing first, then by IComparable when both share a type, else by text.</summary>
        Private Class ValueComparer
            Implements IComparer(Of Object)
            Private ReadOnly iSign As Integer
            Public Sub New(ByVal iNewSign As Integer)
                iSign = iNewSign
            End Sub
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer(Of Object).Compare
                Dim i As Integer
                If x Is Nothing OrElse y Is Nothing Then
                    i = If(x Is Nothing, 0, 1) - If(y Is Nothing, 0, 1)
                ElseIf TypeOf x Is IComparable AndAlso x.GetType Is y.GetType Then
                    i = DirectCast(x, IComparable).CompareTo(y)
                Else
                    i = String.Compare(x.ToString, y.ToString, StringComparison.CurrentCultureIgnoreCase)
                End If
                Return i * iSign
            End Function
        End Class
#End Region

#Region "Initialisation, overlay, selection"
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            boInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            boInit = False
            BuildList()
        End Sub

        Private Sub priPlaceOverlay()
            labOverlay.Text = OverlayText.Text
            labOverlay.Visible = OverlayText.Text.Length > 0
            labOverlay.Location = New Point(Math.Max(0, ClientSize.Width - labOverlay.Width - 8), Math.Max(0, ClientSize.Height - labOverlay.Height - 8))
            labOverlay.BringToFront()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            priPlaceOverlay()
        End Sub

        ''' <summary>True while the rows are being remade, when selection changes are not the user's.</summary>
        Friend ReadOnly Property IsBuilding As Boolean
            Get
                Return boBuilding
            End Get
        End Property
#End Region

#Region "Drawing (OwnerDraw)"
        Private Function priBackColor(ByVal item As ListViewItem, ByVal iColumn As Integer) As Color
            If item.Selected AndAlso (iColumn = 0 OrElse FullRowSelect OrElse View <> View.Details) Then
                If Not UseCustomSelectionColors Then Return SystemColors.Highlight
                Return If(Focused, HighlightBackgroundColor, UnfocusedHighlightBackgroundColor)
            End If
            Dim clr = item.BackColor
            If TintSortColumn AndAlso View = View.Details AndAlso colSort IsNot Nothing AndAlso iColumn = colSort.Index Then
                Dim a = SelectedColumnTint.A / 255.0
                clr = Color.FromArgb(CInt(clr.R * (1 - a) + SelectedColumnTint.R * a), CInt(clr.G * (1 - a) + SelectedColumnTint.G * a), CInt(clr.B * (1 - a) + SelectedColumnTint.B * a))
            End If
            Return clr
        End Function

        Private Shared Function priTextColor(ByVal item As ListViewItem, ByVal clrBack As Color) As Color
            If Not item.Selected Then Return item.ForeColor
            Return If(clrBack.GetBrightness > 0.6, SystemColors.ControlText, SystemColors.HighlightText)
        End Function

        Private Function priImage(ByVal item As ListViewItem, ByVal il As ImageList) As Image
            If il Is Nothing Then Return Nothing
            If Not String.IsNullOrEmpty(item.ImageKey) AndAlso il.Images.ContainsKey(item.ImageKey) Then Return il.Images(item.ImageKey)
            If item.ImageIndex >= 0 AndAlso item.ImageIndex < il.Images.Count Then Return il.Images(item.ImageIndex)
            Return Nothing
        End Function

        Protected Overrides Sub OnDrawColumnHeader(ByVal e As DrawListViewColumnHeaderEventArgs)
            e.DrawBackground()
            e.DrawText(TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.LeftAndRightPadding)
            If ShowSortIndicators AndAlso colSort IsNot Nothing AndAlso e.ColumnIndex = colSort.Index AndAlso enSortOrder <> SortOrder.None Then
                Dim x = e.Bounds.Right - 12, y = e.Bounds.Top + e.Bounds.Height \ 2
                Dim d = If(enSortOrder = SortOrder.Ascending, -1, 1)
                e.Graphics.FillPolygon(Brushes.Gray, {New Point(x - 4, y - 2 * d), New Point(x + 4, y - 2 * d), New Point(x, y + 2 * d)})
            End If
            MyBase.OnDrawColumnHeader(e)
        End Sub

        ''' <summary>Draws whole items in the icon and tile views; Details rows are drawn cell by cell.</summary>
        Protected Overrides Sub OnDrawItem(ByVal e As DrawListViewItemEventArgs)
            MyBase.OnDrawItem(e)
            If View = View.Details Then Return
            Dim g = e.Graphics, r = e.Bounds
            Dim clrBack = priBackColor(e.Item, 0)
            Using br As New SolidBrush(clrBack)
                g.FillRectangle(br, r)
            End Using
            Dim clrText = priTextColor(e.Item, clrBack)
            Dim boLarge = View = View.Tile OrElse View = View.LargeIcon
            Dim img = priImage(e.Item, If(boLarge, LargeImageList, SmallImageList))
            Dim rText = r
            If img IsNot Nothing Then
                If View = View.LargeIcon Then
                    g.DrawImage(img, r.Left + (r.Width - img.Width) \ 2, r.Top + 2, img.Width, img.Height)
                    rText = New Rectangle(r.Left, r.Top + img.Height + 4, r.Width, r.Height - img.Height - 4)
                Else
                    g.DrawImage(img, r.Left + 2, r.Top + (r.Height - img.Height) \ 2, img.Width, img.Height)
                    rText = New Rectangle(r.Left + img.Width + 6, r.Top, r.Width - img.Width - 6, r.Height)
                End If
            End If
            If View = View.Tile Then
                Dim lsLines = e.Item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).Where(Function(s) s.Length > 0).ToList
                Dim iLine = Font.Height + 1
                Dim y = rText.Top + Math.Max(0, (rText.Height - iLine * lsLines.Count) \ 2)
                For i = 0 To lsLines.Count - 1
                    Dim clr = If(i = 0 OrElse e.Item.Selected, clrText, Color.FromArgb(clrText.A, (CInt(clrText.R) + clrBack.R) \ 2, (CInt(clrText.G) + clrBack.G) \ 2, (CInt(clrText.B) + clrBack.B) \ 2))
                    TextRenderer.DrawText(g, lsLines(i), Font, New Rectangle(rText.Left, y, rText.Width, iLine), clr, TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                    y += iLine
                Next
            Else
                Dim flags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or If(View = View.LargeIcon, TextFormatFlags.HorizontalCenter Or TextFormatFlags.WordBreak, TextFormatFlags.VerticalCenter)
                TextRenderer.DrawText(g, e.Item.Text, Font, rText, clrText, flags)
            End If
            If e.Item.Focused AndAlso Focused Then ControlPaint.DrawFocusRectangle(g, r)
        End Sub

        Protected Overrides Sub OnDrawSubItem(ByVal e As DrawListViewSubItemEventArgs)
            MyBase.OnDrawSubItem(e)
            Dim g = e.Graphics, r = e.Bounds
            Dim clrBack = priBackColor(e.Item, e.ColumnIndex)
            Using br As New SolidBrush(clrBack)
                g.FillRectangle(br, r)
            End Using
            If e.ColumnIndex = 0 Then
                Dim img = priImage(e.Item, SmallImageList)
                If img IsNot Nothing AndAlso img.Width > 1 Then
                    g.DrawImage(img, r.Left + 2, r.Top + (r.Height - img.Height) \ 2, img.Width, img.Height)
                    r = New Rectangle(r.Left + img.Width + 4, r.Top, r.Width - img.Width - 4, r.Height)
                End If
            End If
            Dim flags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter Or TextFormatFlags.LeftAndRightPadding
            TextRenderer.DrawText(g, e.SubItem.Text, Font, r, priTextColor(e.Item, clrBack), flags)
            If GridLines Then
                g.DrawLine(SystemPens.ControlLight, r.Left, e.Bounds.Bottom - 1, e.Bounds.Right, e.Bounds.Bottom - 1)
            End If
        End Sub
#End Region

    End Class

End Namespace
