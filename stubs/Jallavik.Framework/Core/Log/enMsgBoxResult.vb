' Stand-in for the maker's framework Jallavik.Framework (not available): the answer EventMan.Display returns.
Namespace Jallavik.Framework.Core.Log

    Public Enum enMsgBoxResult
        None = 0
        Ok = 1
        Cancel = 2
        Yes = 6
        No = 7
        IDYes = 6
        IDNo = 7
    End Enum

End Namespace
