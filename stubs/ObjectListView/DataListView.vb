' Stand-in for the third-party ObjectListView library (BrightIdeasSoftware, not available): the data-bound list.
Namespace BrightIdeasSoftware

    ''' <summary>
    ''' An ObjectListView over a data source (DataTable, DataView, DataSet member through a
    ''' BindingSource, any IList): lists the rows of the source's CurrencyManager, remakes them when
    ''' the list changes, and keeps the selected row and the manager's Position in step. With no
    ''' columns, it makes one per property of the rows.
    ''' </summary>
    Public Class DataListView
        Inherits ObjectListView

        Private objDataSource As Object
        Private WithEvents cmData As CurrencyManager

        Public Property DataSource As Object
            Get
                Return objDataSource
            End Get
            Set(ByVal value As Object)
                objDataSource = value
                priBind()
            End Set
        End Property

        Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            priBind()
        End Sub

        Private Sub priBind()
            cmData = Nothing
            If objDataSource Is Nothing Then
                SetObjects(Nothing)
                Return
            End If
            If BindingContext Is Nothing Then Return
            cmData = TryCast(BindingContext(objDataSource), CurrencyManager)
            If cmData Is Nothing Then Return
            If AllColumns.Count = 0 AndAlso Columns.Count = 0 Then
                For Each prop As PropertyDescriptor In cmData.GetItemProperties
                    If GetType(IList).IsAssignableFrom(prop.PropertyType) Then Continue For
                    Dim col As New OLVColumn With {.AspectName = prop.Name, .Text = prop.DisplayName, .Width = 120}
                    AllColumns.Add(col)
                    Columns.Add(col)
                Next
            End If
            SetObjects(cmData.List)
            priSelectCurrent()
        End Sub

        Private Sub cmData_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs) Handles cmData.ListChanged
            SetObjects(cmData.List)
            priSelectCurrent()
        End Sub

        Private Sub cmData_PositionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmData.PositionChanged
            priSelectCurrent()
        End Sub

        Private Sub priSelectCurrent()
            If cmData Is Nothing OrElse cmData.Position < 0 OrElse cmData.Position >= cmData.Count Then Return
            Dim oCurrent = cmData.List(cmData.Position)
            If Not Object.Equals(SelectedObject, oCurrent) Then SelectedObject = oCurrent
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If IsBuilding OrElse cmData Is Nothing OrElse SelectedObject Is Nothing Then Return
            Dim i = cmData.List.IndexOf(SelectedObject)
            If i >= 0 AndAlso i <> cmData.Position Then cmData.Position = i
        End Sub

    End Class

End Namespace
