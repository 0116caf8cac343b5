' Stand-in for the maker's framework Jallavik.Framework (not available): the framework's own event codes.
Namespace Jallavik.Framework.FRA.Constants

    Public Enum FRAEventCode
        ''' <summary>Generic error; the message catalogue text takes the error text as {0}.</summary>
        frtGenericError = 1
    End Enum

End Namespace
