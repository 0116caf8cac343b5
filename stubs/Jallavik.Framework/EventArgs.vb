' Stand-in for the maker's framework Jallavik.Framework (not available): event arguments carrying one value.
Namespace Jallavik.Framework

    Public Class EventArgs(Of T)
        Inherits System.EventArgs

        Public Sub New(value As T)
            Me.Value = value
        End Sub

        Public ReadOnly Property Value As T

    End Class

End Namespace
