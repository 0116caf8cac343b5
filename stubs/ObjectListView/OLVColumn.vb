' Stand-in for the third-party ObjectListView library (BrightIdeasSoftware, not available): column, getter delegates, list item and overlays.
Namespace BrightIdeasSoftware

    Public Delegate Function ImageGetterDelegate(ByVal rowObject As Object) As Object
    Public Delegate Function GroupKeyGetterDelegate(ByVal rowObject As Object) As Object
    Public Delegate Function GroupKeyToTitleConverterDelegate(ByVal groupKey As Object) As String

    ''' <summary>
    ''' A column whose cells show the AspectName value of each row object: a property (or, for a
    ''' DataRowView, a column) read by name; dotted names walk into the values.
    ''' </summary>
    Public Class OLVColumn
        Inherits ColumnHeader

        Public Property AspectName As String
        Public Property ImageGetter As ImageGetterDelegate
        Public Property GroupKeyGetter As GroupKeyGetterDelegate
        Public Property GroupKeyToTitleConverter As GroupKeyToTitleConverterDelegate
        Public Property Groupable As Boolean = True
        ''' <summary>Kept as a setting: the column-selection menu is not offered.</summary>
        Public Property Hideable As Boolean = True
        ''' <summary>In Tile view only the first column and these columns show text.</summary>
        Public Property IsTileViewColumn As Boolean

        Friend Function GetValue(ByVal rowObject As Object) As Object
            If rowObject Is Nothing OrElse String.IsNullOrEmpty(AspectName) Then Return Nothing
            Dim value As Object = rowObject
            For Each sPart In AspectName.Split("."c)
                If value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
                Dim prop = TypeDescriptor.GetProperties(value).Find(sPart, True)
                If prop Is Nothing Then Return Nothing
                value = prop.GetValue(value)
            Next
            If TypeOf value Is DBNull Then Return Nothing
            Return value
        End Function

        Friend Function GetStringValue(ByVal rowObject As Object) As String
            Return Convert.ToString(GetValue(rowObject), Globalization.CultureInfo.CurrentCulture)
        End Function

        Friend Function GetGroupKey(ByVal rowObject As Object) As Object
            If GroupKeyGetter IsNot Nothing Then Return GroupKeyGetter(rowObject)
            Return GetValue(rowObject)
        End Function

        Friend Function GetGroupTitle(ByVal groupKey As Object) As String
            If GroupKeyToTitleConverter IsNot Nothing Then Return GroupKeyToTitleConverter(groupKey)
            Return Convert.ToString(groupKey, Globalization.CultureInfo.CurrentCulture)
        End Function
    End Class

    ''' <summary>A list row: the ListViewItem that shows one row object.</summary>
    Public Class OLVListItem
        Inherits ListViewItem

        Public ReadOnly Property RowObject As Object

        Friend Sub New(ByVal oRowObject As Object)
            RowObject = oRowObject
        End Sub
    End Class

    ''' <summary>Text shown over the bottom-right corner of the list; an empty text shows nothing.</summary>
    Public Class TextOverlay
        Private sText As String = String.Empty
        Friend Changed As Action

        Public Property Text As String
            Get
                Return sText
            End Get
            Set(ByVal value As String)
                sText = If(value, String.Empty)
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
    End Class

    ''' <summary>Image overlay of the list; no image is set by its users, so only its opacity is kept.</summary>
    Public Class ImageOverlay
        Public Property Transparency As Integer = 128
    End Class

End Namespace
