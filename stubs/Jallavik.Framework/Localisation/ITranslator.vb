' Stand-in for the maker's framework Jallavik.Framework (not available): translator interface.
Namespace Jallavik.Framework.Localisation

    ''' <summary>
    ''' Texts to translate are registered with SetWord; frmTranslator shows them with their
    ''' proposals, the user edits them, and on OK GetWord answers the edited text.
    ''' </summary>
    Public Interface ITranslator
        Sub SetWord(sText As String)
        ''' <summary>The translation of a registered text; the text itself when it has none.</summary>
        Function GetWord(sText As String) As String
        ''' <summary>As GetWord, cut to iMaxLen characters.</summary>
        Function GetWord(sText As String, iMaxLen As Integer) As String
        ''' <summary>The registered texts, in the order they came.</summary>
        ReadOnly Property Words As IList(Of String)
        Sub SetTranslation(sText As String, sTranslation As String)
    End Interface

End Namespace
