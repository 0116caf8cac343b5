' Stand-in for the maker's framework Jallavik.Framework (not available): base of the program's icon provider.
Namespace Jallavik.Framework.UI.Icons

    Public MustInherit Class absIconManager

        ''' <summary>The program's icon provider, set at start-up.</summary>
        Public Shared Property Current As absIconManager

    End Class

End Namespace
