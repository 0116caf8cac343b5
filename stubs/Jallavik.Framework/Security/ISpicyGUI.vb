' Stand-in for the maker's framework Jallavik.Framework (not available): licence front-end interface.
Namespace Jallavik.Framework.Security

    ''' <summary>
    ''' Licence and activation object of the running program (BaseApp.TasteSpicy).
    ''' </summary>
    Public Interface ISpicyGUI
        ''' <summary>Branding handed in by the program (logos, links, texts), by key.</summary>
        ReadOnly Property Resource As IDictionary(Of String, Object)
        ''' <summary>True when the product is activated; False stops the program.</summary>
        Function CheckActivation() As Boolean
        Sub CheckUpdates()
        ReadOnly Property AutoUpdater As Jallavik.Framework.AutoUpdater.Core.absAutoupdater
        Function LeftDays(Optional sCounter As String = "") As Integer
        ReadOnly Property IsDemo As Boolean
    End Interface

End Namespace
