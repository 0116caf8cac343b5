' Stand-in for the maker's framework Jallavik.Framework (not available): list view bound to data through its own BindingSource.

Namespace Jallavik.Framework.UI

    Public Class DataListViewValueEventArgs
        Inherits EventArgs

        ''' <summary>The value the host gives back (for ImageGetting: the image index or key).</summary>
        Public Property Value As Object
    End Class

    ''' <summary>
    ''' ObjectListView listing the rows of BindingSourceInstance (bound from BindingSourceDataSource, -DataMember and
    ''' -Filter) with the columns of a stored layout (LoadLayout). The current row of the binding source and the
    ''' selected row of the list follow each other; the list is refilled when the binding source's list changes.
    ''' Optional columns: a check box per row (ColumnCheckVisible), a radio button marking the current row
    ''' (ColumnRadioVisible, a first column of its own) and a row image asked from the host through ImageGetting
    ''' (ColumnIconVisible, shown in the first data column).
    ''' </summary>
    Public Class ucDataListView
        Inherits BrightIdeasSoftware.DataListView

        ''' <summary>The layouts the framework keeps: key → columns "AspectName:Caption:Width".</summary>
        Private Shared ReadOnly dicLayouts As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase) From {
            {"AZI.LOGIN", {"RagioneSociale:Ragione sociale:220", "Indirizzo:Indirizzo:180", "Citta:Città:120"}},
            {"AZI.PRO.LOG", {"DS:Descrizione:240", "ImageWD:Larghezza:70", "ImageHG:Altezza:70"}}}

        Private ReadOnly bsData As New BindingSource
        Private sLayoutKey As String
        Private boColumnRadioVisible As Boolean
        Private boColumnIconVisible As Boolean
        Private colRadio As BrightIdeasSoftware.OLVColumn
        ''' <summary>Index of the unchecked radio image in SmallImageList (the checked one follows it); -1: not added.</summary>
        Private iRadioImage As Integer = -1
        Private boSyncing As Boolean
        Private boRefillPending As Boolean
        ''' <summary>PrimaryKeyName value of the row last made current, to find it again after the list is rebuilt.</summary>
        Private oCurrentKey As Object

        Public Event ImageGetting As EventHandler(Of DataListViewValueEventArgs)

        Public Sub New()
            AddHandler bsData.ListChanged, AddressOf priListChanged
            AddHandler bsData.PositionChanged, AddressOf priPositionChanged
        End Sub

#Region " Binding "

        Public ReadOnly Property BindingSourceInstance As BindingSource
            Get
                Return bsData
            End Get
        End Property

        Public Property BindingSourceDataSource As Object
            Get
                Return bsData.DataSource
            End Get
            Set(value As Object)
                bsData.DataSource = value
            End Set
        End Property

        Public Property BindingSourceDataMember As String
            Get
                Return bsData.DataMember
            End Get
            Set(value As String)
                bsData.DataMember = value
            End Set
        End Property

        Public Property BindingSourceFilter As String
            Get
                Return bsData.Filter
            End Get
            Set(value As String)
                bsData.Filter = value
            End Set
        End Property

        ''' <summary>Column that identifies a row; keeps the same row current when the list is rebuilt.</summary>
        Public Property PrimaryKeyName As String

        ''' <summary>The DataRow behind a list object (a DataRowView, a list item or a DataRow), or Nothing.</summary>
        Public Function ObjectToDataRow(oRow As Object) As DataRow
            Dim it = TryCast(oRow, BrightIdeasSoftware.OLVListItem)
            If it IsNot Nothing Then oRow = it.RowObject
            If TypeOf oRow Is DataRowView Then Return CType(oRow, DataRowView).Row
            Return TryCast(oRow, DataRow)
        End Function

        Private Sub priListChanged(sender As Object, e As ComponentModel.ListChangedEventArgs)
            If e.ListChangedType = ComponentModel.ListChangedType.PropertyDescriptorAdded OrElse e.ListChangedType = ComponentModel.ListChangedType.PropertyDescriptorChanged OrElse
               e.ListChangedType = ComponentModel.ListChangedType.PropertyDescriptorDeleted Then Exit Sub
            ' the change may come while the list handles a click (a bound box writing back): refill once that is over
            If Not IsHandleCreated Then
                priRefill()
            ElseIf Not boRefillPending Then
                boRefillPending = True
                BeginInvoke(New MethodInvoker(AddressOf priRefill))
            End If
        End Sub

        ''' <summary>
        ''' Lists the rows of the binding source again, keeping the row with the same primary key current, and selects it
        ''' (a position set while the relist was pending shows then). Binding, which fills the empty list, selects no row, as
        ''' in the list it stands for.
        ''' </summary>
        Private Sub priRefill()
            boRefillPending = False
            Dim boShown As Boolean = Items.Count > 0
            boSyncing = True
            Try
                SetObjects(Enumerable.Range(0, bsData.Count).Select(Function(i) bsData(i)).OfType(Of DataRowView).ToList) ' by index: the views the binding source hands out
                If oCurrentKey IsNot Nothing AndAlso Not String.IsNullOrEmpty(PrimaryKeyName) AndAlso
                   bsData.Count > 0 AndAlso TypeOf bsData(0) Is DataRowView AndAlso CType(bsData(0), DataRowView).Row.Table.Columns.Contains(PrimaryKeyName) Then
                    Dim iFound As Integer = bsData.Find(PrimaryKeyName, oCurrentKey)
                    If iFound >= 0 Then bsData.Position = iFound
                End If
            Finally
                boSyncing = False
            End Try
            If boShown Then priShowCurrent()
        End Sub

        Private Sub priPositionChanged(sender As Object, e As EventArgs)
            If Not boSyncing Then priShowCurrent()
        End Sub

        ''' <summary>The binding source's current row (Nothing when there is none or the list holds no rows).</summary>
        Private Function priCurrent() As DataRowView
            Dim iPos As Integer = bsData.Position
            If iPos < 0 OrElse iPos >= bsData.Count Then Return Nothing
            Return TryCast(bsData(iPos), DataRowView)
        End Function

        ''' <summary>Selects the binding source's current row in the list and moves the radio mark to it.</summary>
        Private Sub priShowCurrent()
            Dim drv As DataRowView = priCurrent()
            If drv IsNot Nothing AndAlso Not String.IsNullOrEmpty(PrimaryKeyName) AndAlso drv.Row.Table.Columns.Contains(PrimaryKeyName) Then
                oCurrentKey = drv(PrimaryKeyName)
            End If
            ' the list may be inside its own selection handling: move the radio mark once that is over
            If colRadio IsNot Nothing Then
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf priShowRadio)) Else priShowRadio()
            End If
            If ObjectToDataRow(SelectedObject) IsNot ObjectToDataRow(drv) Then
                boSyncing = True
                Try
                    SelectedObject = drv
                Finally
                    boSyncing = False
                End Try
            End If
        End Sub

        Private Sub priShowRadio()
            If colRadio Is Nothing Then Exit Sub
            For Each it As BrightIdeasSoftware.OLVListItem In Items
                it.ImageIndex = CInt(priRadioImage(it.RowObject))
            Next
        End Sub

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            ' the base list empties itself when its own DataSource (unused here) is rebound: list the rows again
            If sLayoutKey IsNot Nothing Then priRefill()
        End Sub

        Protected Overrides Sub OnItemSelectionChanged(e As ListViewItemSelectionChangedEventArgs)
            ' make the selected row current first, so the host's handler sees the binding source on it
            If Not boSyncing AndAlso e.IsSelected Then
                Dim iIndex As Integer = bsData.IndexOf(SelectedObject)
                If iIndex >= 0 AndAlso iIndex <> bsData.Position Then bsData.Position = iIndex
            End If
            MyBase.OnItemSelectionChanged(e)
        End Sub

#End Region

#Region " Layout and columns "

        ''' <summary>Creates the columns of the stored layout sLayoutKey (plus the optional ones); False if there is none.</summary>
        Public Function LoadLayout(sLayoutKey As String) As Boolean
            If Not dicLayouts.ContainsKey(sLayoutKey) Then Return False
            Me.sLayoutKey = sLayoutKey
            priBuildColumns()
            Return True
        End Function

        Private Sub priBuildColumns()
            Columns.Clear()
            AllColumns.Clear()
            colRadio = Nothing
            If boColumnRadioVisible Then
                priAddRadioImages()
                colRadio = New BrightIdeasSoftware.OLVColumn With {.Text = String.Empty, .Width = 24, .ImageGetter = AddressOf priRadioImage}
                priAddColumn(colRadio)
            End If
            Dim boFirst As Boolean = True
            For Each sColumn As String In dicLayouts(sLayoutKey)
                Dim arr() As String = sColumn.Split(":"c)
                Dim col As New BrightIdeasSoftware.OLVColumn With {.AspectName = arr(0), .Text = Jallavik.Framework.App.BaseApp.GetString(arr(1)), .Width = CInt(arr(2))}
                If boFirst AndAlso boColumnIconVisible Then col.ImageGetter = AddressOf priImageGetter
                boFirst = False
                priAddColumn(col)
            Next
            priRefill()
        End Sub

        Private Sub priAddColumn(col As BrightIdeasSoftware.OLVColumn)
            Columns.Add(col)
            If Not AllColumns.Contains(col) Then AllColumns.Add(col)
        End Sub

        Private Function priImageGetter(rowObject As Object) As Object
            Dim e As New DataListViewValueEventArgs
            RaiseEvent ImageGetting(Me, e)
            Return e.Value
        End Function

        Private Function priRadioImage(rowObject As Object) As Object
            Dim drCurrent As DataRow = ObjectToDataRow(priCurrent())
            Return If(drCurrent IsNot Nothing AndAlso ObjectToDataRow(rowObject) Is drCurrent, iRadioImage + 1, iRadioImage)
        End Function

        ''' <summary>
        ''' Adds the unchecked and checked radio images to SmallImageList (creating one if there is none; an empty one is
        ''' widened to at least 16 × 16, keeping its height, which may set the row height).
        ''' </summary>
        Private Sub priAddRadioImages()
            If iRadioImage >= 0 AndAlso SmallImageList IsNot Nothing Then Exit Sub
            If SmallImageList Is Nothing Then SmallImageList = New ImageList
            Dim il As ImageList = SmallImageList
            If il.Images.Count = 0 Then
                il.ColorDepth = ColorDepth.Depth32Bit
                il.ImageSize = New Size(Math.Max(16, il.ImageSize.Width), Math.Max(16, il.ImageSize.Height))
            End If
            iRadioImage = il.Images.Count
            For Each bs As ButtonState In {ButtonState.Normal, ButtonState.Checked}
                Dim bmp As New Bitmap(il.ImageSize.Width, il.ImageSize.Height)
                Using g As Graphics = Graphics.FromImage(bmp)
                    ControlPaint.DrawRadioButton(g, (bmp.Width - 13) \ 2, (bmp.Height - 13) \ 2, 13, 13, bs Or ButtonState.Flat)
                End Using
                il.Images.Add(bmp)
            Next
        End Sub

        Public Property ColumnCheckVisible As Boolean
            Get
                Return CheckBoxes
            End Get
            Set(value As Boolean)
                CheckBoxes = value
            End Set
        End Property

        Public Property ColumnRadioVisible As Boolean
            Get
                Return boColumnRadioVisible
            End Get
            Set(value As Boolean)
                boColumnRadioVisible = value
                If sLayoutKey IsNot Nothing Then priBuildColumns()
            End Set
        End Property

        Public Property ColumnIconVisible As Boolean
            Get
                Return boColumnIconVisible
            End Get
            Set(value As Boolean)
                boColumnIconVisible = value
                If sLayoutKey IsNot Nothing Then priBuildColumns()
            End Set
        End Property

#End Region

        ''' <summary>Designer setting kept as given; cells are drawn by the list on one line.</summary>
        Public Property AllowWordWrap As Boolean
        ''' <summary>Designer setting kept as given (the designers set Nothing: no overlay).</summary>
        Public Property Overlay As Object
        ''' <summary>Designer setting kept as given (the designers set ""); the columns come from LoadLayout.</summary>
        Public Property TableLayout As String

    End Class

End Namespace
