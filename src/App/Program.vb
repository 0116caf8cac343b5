''' <summary>
''' Start of the program: "-c" or "-C" as first argument starts the console mode, anything else the windows.
''' </summary>
Module Program

    <STAThread()>
    Function Main(ByVal args() As String) As Integer
        Dim oApp As New ADRApp
        If args.Length > 0 AndAlso args(0).ToLowerInvariant = "-c" Then Return oApp.StartConsoleApplication(args)
        Return oApp.StartWindowsFormApplication(args)
    End Function

End Module
