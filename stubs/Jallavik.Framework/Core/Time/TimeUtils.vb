' Stand-in for the maker's framework Jallavik.Framework (not available): date texts for display.
Namespace Jallavik.Framework.Core.Time

    Public NotInheritable Class TimeUtils

        ''' <summary>The date in the current culture's short form, with the short time when bWithTime is True.</summary>
        Public Shared Function DateDS(dt As Date, bWithTime As Boolean) As String
            Return If(bWithTime, dt.ToString("g"), dt.ToString("d"))
        End Function

    End Class

End Namespace
