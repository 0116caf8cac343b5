' Stand-in for the maker's framework Jallavik.Framework (not available): a small binding helper that tells when
' the user changes a bound field.

Namespace Jallavik.Framework.Data

    Public Class FieldValueEventArgs
        Inherits EventArgs

        Public Sub New(sFieldName As String, oOldValue As Object, oNewValue As Object)
            FieldName = sFieldName
            OldValue = oOldValue
            NewValue = oNewValue
        End Sub

        Public ReadOnly Property FieldName As String
        Public ReadOnly Property OldValue As Object
        Public ReadOnly Property NewValue As Object
    End Class

    ''' <summary>
    ''' Binds controls to the fields of a BindingSource and raises eChangedFieldValue when a control writes a value
    ''' different from the one in the row. Values written while the owner loads (Tag "!") or equal to the row's do
    ''' not count, so loading data raises nothing. The owner's controls whose Tag names a field are bound at once.
    ''' </summary>
    Public Class clVerySimpleBinder
        Private ReadOnly ctlOwner As Control

        Public Event eChangedFieldValue As EventHandler(Of FieldValueEventArgs)

        Public Sub New(ctlOwnerControl As Control, bs As BindingSource)
            ctlOwner = ctlOwnerControl
            BindingSource = bs
            priAssignTagged(ctlOwner, bs.GetItemProperties(Nothing))
        End Sub

        ''' <summary>
        ''' Binds the Text of each control inside ctlParent whose Tag names a field and that has no Text binding yet;
        ''' nested user controls bind their own fields.
        ''' </summary>
        Private Sub priAssignTagged(ctlParent As Control, props As ComponentModel.PropertyDescriptorCollection)
            For Each ctl As Control In ctlParent.Controls
                Dim sField As String = TryCast(ctl.Tag, String)
                If Not String.IsNullOrEmpty(sField) AndAlso props.Find(sField, True) IsNot Nothing AndAlso ctl.DataBindings("Text") Is Nothing Then
                    AssignField(ctl, sField)
                End If
                If Not TypeOf ctl Is UserControl Then priAssignTagged(ctl, props)
            Next
        End Sub

        Public ReadOnly Property BindingSource As BindingSource

        ''' <summary>
        ''' Binds the control's Text to the field; the row follows each edit.
        ''' </summary>
        Public Sub AssignField(ctl As Control, sFieldName As String)
            AssignField(ctl, sFieldName, ctl.DataBindings.Add("Text", BindingSource, sFieldName, True, DataSourceUpdateMode.OnPropertyChanged))
        End Sub

        ''' <summary>
        ''' Watches a binding the caller has already made.
        ''' </summary>
        Public Sub AssignField(ctl As Control, sFieldName As String, oBinding As Binding)
            AddHandler oBinding.Parse, AddressOf priBinding_Parse
        End Sub

        ' Parse runs when the control hands its value to the row, before the row takes it. The row is put in edit
        ' first, as .NET does: Mono writes straight into it, so a sorted view moved it at once and the next field
        ' went to another row.
        Private Sub priBinding_Parse(sender As Object, e As ConvertEventArgs)
            Dim oBinding As Binding = DirectCast(sender, Binding)
            Dim drv As DataRowView = TryCast(oBinding.BindingManagerBase?.Current, DataRowView)
            If drv Is Nothing Then Return
            drv.BeginEdit()
            If ctlOwner.Tag IsNot Nothing AndAlso ctlOwner.Tag.ToString() = "!" Then Return
            Dim sField As String = oBinding.BindingMemberInfo.BindingField
            Dim oOld As Object = drv(sField)
            If priText(oOld) <> priText(e.Value) Then
                RaiseEvent eChangedFieldValue(Me, New FieldValueEventArgs(sField, oOld, e.Value))
            End If
        End Sub

        Private Shared Function priText(o As Object) As String
            If o Is Nothing OrElse o Is DBNull.Value Then Return String.Empty
            Return o.ToString()
        End Function
    End Class

End Namespace
