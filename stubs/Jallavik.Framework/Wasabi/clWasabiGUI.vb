' Stand-in for the maker's framework Jallavik.Framework (not available): key-based licence object.
' There is no key and no licence server here: the product is never activated.
Namespace Jallavik.Framework.Wasabi

    Public Class RegisterNewProductWasabiCancelEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Public Sub New(sProductCode As String)
            ProductCode = sProductCode
        End Sub

        Public ReadOnly Property ProductCode As String
    End Class

    Public Delegate Sub RegisterNewProductWasabiEventHandler(sender As clWasabiGUI, e As RegisterNewProductWasabiCancelEventArgs)

    Public Class clWasabiGUI
        Inherits Jallavik.Framework.Security.absSpicyGUI

        ''' <summary>Raised when a key for another product is found; no key is ever found here.</summary>
        Public Event RegisterNewProductWasabi As RegisterNewProductWasabiEventHandler

        Public Sub New(sProductCode As String)
            MyBase.New(sProductCode)
        End Sub

        ''' <summary>Product code the next CheckActivation is asked for.</summary>
        Public Property CodiceProdotto As String
            Get
                Return sProductCode
            End Get
            Set(value As String)
                sProductCode = value
            End Set
        End Property

    End Class

End Namespace
