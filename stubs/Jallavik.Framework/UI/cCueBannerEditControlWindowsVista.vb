' Stand-in for the maker's framework Jallavik.Framework (not available): the native cue banner of a text box
' (Windows Vista and later; elsewhere the caller paints the hint itself).
Imports System.Runtime.InteropServices

Namespace Jallavik.Framework.UI

    Public NotInheritable Class cCueBannerEditControlWindowsVista

        Private Const EM_SETCUEBANNER As Integer = &H1501

        <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
        Private Shared Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As IntPtr, lParam As String) As IntPtr
        End Function

        ''' <summary>Sets the grey hint of an empty text box; False where the system has no cue banner.</summary>
        Public Shared Function SetCueBanner(tb As TextBox, sText As String) As Boolean
            If Environment.OSVersion.Platform <> PlatformID.Win32NT OrElse Environment.OSVersion.Version.Major < 6 Then Return False
            Return SendMessage(tb.Handle, EM_SETCUEBANNER, New IntPtr(1), sText) <> IntPtr.Zero
        End Function

    End Class

End Namespace
