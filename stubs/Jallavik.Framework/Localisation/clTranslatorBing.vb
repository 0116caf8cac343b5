' Stand-in for the maker's framework Jallavik.Framework (not available): the translator that called an
' online translation service. There is no such service here: each text is proposed unchanged, and the
' user edits the proposals in frmTranslator.
Namespace Jallavik.Framework.Localisation

    Public Class clTranslatorBing
        Implements ITranslator

        Private ReadOnly lstWords As New List(Of String)
        Private ReadOnly dicTranslations As New Dictionary(Of String, String)

        Public Sub SetWord(sText As String) Implements ITranslator.SetWord
            If Not lstWords.Contains(sText) Then lstWords.Add(sText)
        End Sub

        Public Function GetWord(sText As String) As String Implements ITranslator.GetWord
            Dim sRet As String = Nothing
            If sText IsNot Nothing AndAlso dicTranslations.TryGetValue(sText, sRet) Then Return sRet
            Return sText
        End Function

        Public Function GetWord(sText As String, iMaxLen As Integer) As String Implements ITranslator.GetWord
            Dim sRet As String = GetWord(sText)
            If sRet IsNot Nothing AndAlso sRet.Length > iMaxLen Then sRet = sRet.Substring(0, iMaxLen)
            Return sRet
        End Function

        Public ReadOnly Property Words As IList(Of String) Implements ITranslator.Words
            Get
                Return lstWords.AsReadOnly()
            End Get
        End Property

        Public Sub SetTranslation(sText As String, sTranslation As String) Implements ITranslator.SetTranslation
            dicTranslations(sText) = sTranslation
        End Sub

    End Class

End Namespace
