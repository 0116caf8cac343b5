' Stand-in for the maker's framework Jallavik.Framework (not available): licence object factory.
Namespace Jallavik.Framework.Security

    Public NotInheritable Class clSpicyFactory

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The licence object for a product code. Products are licensed online (Nduja); with no
        ''' licence server here the object always answers "not activated".
        ''' </summary>
        Public Shared Function Create(sProductKey As String) As ISpicyGUI
            Return New Jallavik.Framework.Nduja.clNdujaGUI(sProductKey)
        End Function

    End Class

End Namespace
