' Stand-in for the maker's framework Jallavik.Framework (not available): URI templates ("{name}" variables).
Imports System.Text.RegularExpressions

Namespace Jallavik.Framework.UI.Navajo.Uri

    ''' <summary>Gives the value of a template variable.</summary>
    Public Interface IResolver
        Function Resolve(sName As String) As String
    End Interface

    ''' <summary>Resolves the variables from a dictionary; a missing name gives an empty value.</summary>
    Public Class clDictionaryResolver
        Implements IResolver

        Private ReadOnly dicValues As Dictionary(Of String, String)

        Public Sub New(dic As Dictionary(Of String, String))
            dicValues = dic
        End Sub

        Public Function Resolve(sName As String) As String Implements IResolver.Resolve
            Dim sValue As String = Nothing
            If dicValues IsNot Nothing AndAlso dicValues.TryGetValue(sName, sValue) Then Return sValue
            Return String.Empty
        End Function
    End Class

    Public NotInheritable Class UriTemplate

        Private Shared ReadOnly rxVariable As New Regex("\{([^{}]+)\}")

        Private Sub New()
        End Sub

        ''' <summary>Replaces every {name} of the template with the resolver's value, URL-encoded.</summary>
        Public Shared Function Expand(sTemplate As String, oResolver As IResolver) As String
            Return rxVariable.Replace(sTemplate, Function(m) System.Uri.EscapeDataString(If(oResolver.Resolve(m.Groups(1).Value), String.Empty)))
        End Function
    End Class

    ''' <summary>
    ''' A URI pattern such as "http://host/{a}?k={b}". Parse reads the variables back from a concrete URI: the part
    ''' before "?" by position, the query by parameter name (so a missing parameter only leaves its variable out).
    ''' </summary>
    Public Class UriPattern

        Private ReadOnly sPattern As String
        Private ReadOnly rxPath As Regex
        ''' <summary>Query parameter name → variable name.</summary>
        Private ReadOnly dicQuery As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Private Sub New(sText As String)
            sPattern = sText
            Dim iQuery As Integer = sText.IndexOf("?"c)
            Dim sPath As String = If(iQuery < 0, sText, sText.Substring(0, iQuery))
            Dim sbPath As New Text.StringBuilder("^")
            Dim iPos As Integer = 0
            For Each m As Match In Regex.Matches(sPath, "\{([^{}]+)\}")
                sbPath.Append(Regex.Escape(sPath.Substring(iPos, m.Index - iPos)))
                sbPath.Append("(?<").Append(m.Groups(1).Value).Append(">[^/?#]*)")
                iPos = m.Index + m.Length
            Next
            sbPath.Append(Regex.Escape(sPath.Substring(iPos))).Append("/?$")
            rxPath = New Regex(sbPath.ToString, RegexOptions.IgnoreCase)
            If iQuery >= 0 Then
                For Each sPair As String In sText.Substring(iQuery + 1).Split("&"c)
                    Dim m As Match = Regex.Match(sPair, "^([^=]+)=\{([^{}]+)\}$")
                    If m.Success Then dicQuery(m.Groups(1).Value) = m.Groups(2).Value
                Next
            End If
        End Sub

        Public Shared Function Create(sPattern As String) As UriPattern
            Return New UriPattern(sPattern)
        End Function

        Public Overrides Function ToString() As String
            Return sPattern
        End Function

        ''' <summary>The variables found in sUri, URL-decoded; empty when the part before "?" does not match.</summary>
        Public Function Parse(sUri As String) As IDictionary(Of String, String)
            Dim dic As New Dictionary(Of String, String)
            Dim iHash As Integer = sUri.IndexOf("#"c)
            If iHash >= 0 Then sUri = sUri.Substring(0, iHash)
            Dim iQuery As Integer = sUri.IndexOf("?"c)
            Dim m As Match = rxPath.Match(If(iQuery < 0, sUri, sUri.Substring(0, iQuery)))
            If Not m.Success Then Return dic
            For Each sName As String In rxPath.GetGroupNames
                If Not IsNumeric(sName) Then dic(sName) = System.Uri.UnescapeDataString(m.Groups(sName).Value)
            Next
            If iQuery >= 0 Then
                For Each sPair As String In sUri.Substring(iQuery + 1).Split("&"c)
                    Dim iEq As Integer = sPair.IndexOf("="c)
                    Dim sVariable As String = Nothing
                    If iEq > 0 AndAlso dicQuery.TryGetValue(sPair.Substring(0, iEq), sVariable) Then
                        dic(sVariable) = System.Uri.UnescapeDataString(sPair.Substring(iEq + 1))
                    End If
                Next
            End If
            Return dic
        End Function
    End Class

End Namespace
