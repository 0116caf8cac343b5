' Stand-in for the maker's framework Jallavik.Framework (not available): licence key states.
Namespace Jallavik.Framework.Nduja

    ''' <summary>Outcome of the online licence-status check.</summary>
    Public Enum enNdujaKeyStatus
        NotActivated
    End Enum

    ''' <summary>State of the licence key; a product never activated has no saved key.</summary>
    Public Enum enWasabiKeyStatus
        Free
        UnKnown
        ServerMachineKey
        NotSavedProductKey
        ErrorToGenerateCode
    End Enum

End Namespace
