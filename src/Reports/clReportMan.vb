Imports Jallavik.Framework.App
Imports Jallavik.Framework.UI.Reports

Namespace Reports

    ''' <summary>
    ''' The program's report catalogue. Each family has its reports in Italian and, with the name
    ''' ending ".en", in English; the reports of the requested language come first.
    ''' </summary>
    Public Class clReportMan
        Inherits absReportMan

        ''' <summary>
        ''' Maps each family key, which the constructor's sFamily selects, to its base report names;
        ''' the Italian report has the plain name and the English one adds ".en".
        ''' </summary>
        Private Shared ReadOnly dicFamilies As New Dictionary(Of String, String()) From {
            {"DOC", {"rptScheda"}},
            {"ETI", {"rptEtichette"}},
            {"ESE", {"rptEsenzione"}},
            {"CLA", {"rptClassificazione"}},
            {"ONU", {"rptMateria"}},
            {"Azienda", {"rptRubrica"}},
            {"EventLog", {"rptEventLog"}}}

        ''' <summary>
        ''' Nothing selects every family.
        ''' </summary>
        Private ReadOnly sFamily As String
        Private ReadOnly sLocale As String

        ''' <summary>Every family, in the current language.</summary>
        Public Sub New()
            Me.New(Nothing, BaseApp.Localisation)
        End Sub

        Public Sub New(ByVal sFamily As String, ByVal sLocale As String)
            Me.sFamily = sFamily
            ' A missing locale means Italian; lowercasing lets "EN" build the suffix ".en".
            Me.sLocale = If(String.IsNullOrEmpty(sLocale), "it", sLocale.ToLowerInvariant)
        End Sub

        ''' <summary>
        ''' Each base name gives two entries, the requested language first: locale "it" gives
        ''' "rptScheda", "rptScheda.en"; locale "en" gives "rptScheda.en", "rptScheda".
        ''' </summary>
        Protected Overrides Function GetReportNames() As IList(Of String)
            Dim lst As New List(Of String)
            For Each kv As KeyValuePair(Of String, String()) In dicFamilies
                If sFamily Is Nothing OrElse kv.Key = sFamily Then
                    For Each sName As String In kv.Value
                        If sLocale = "it" Then
                            lst.Add(sName)
                            lst.Add(sName & ".en")
                        Else
                            ' Any other locale builds its suffix as given, with the plain Italian
                            ' name after it.
                            lst.Add(sName & "." & sLocale)
                            lst.Add(sName)
                        End If
                    Next
                End If
            Next
            Return lst
        End Function

        Protected Overrides Function CreatePreviewControl() As Control
            ' The preview pulls its pages from this manager through CreateDocument.
            Return New ucPreview(Me)
        End Function

    End Class

End Namespace
