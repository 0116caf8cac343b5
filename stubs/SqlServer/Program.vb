' Stand-in for SQL Server (not available here): mono SqlServer.exe <port> <dataFolder> <scriptFolder>, runs until killed.
Module Program
    Sub Main(args As String())
        If args.Length <> 3 Then
            Console.Error.WriteLine("usage: mono SqlServer.exe <port> <dataFolder> <scriptFolder>")
            Environment.Exit(2)
        End If
        Dim oServer As New TdsServer(CInt(args(0)), args(1), args(2))
        oServer.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:{0}", oServer.Port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
