' Stand-in for the maker's framework Jallavik.Framework (not available): the assemblies searched for the
' "property:Type.Property" addresses of the HTML panel and tooltip.
Imports System.Reflection

Namespace Jallavik.Framework.UI.Html

    Public NotInheritable Class HtmlRenderer

        Public Shared ReadOnly Property References As New List(Of Assembly)

    End Class

End Namespace
