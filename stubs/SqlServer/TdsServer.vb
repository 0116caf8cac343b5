' Stand-in for SQL Server (not available here): listens on loopback, runs one TdsSession per client connection and
' keeps each database as an SQLite file, created on first use from its T-SQL script.
Public Class TdsServer
    Private ReadOnly oListener As TcpListener
    Private ReadOnly sDataFolder As String
    Private ReadOnly sScriptFolder As String
    Private ReadOnly clients As New List(Of TcpClient)
    ' Held while a database file is created, backed up or restored.
    Private ReadOnly oFileLock As New Object()

    Shared Sub New()
        SqliteFunction.RegisterFunction(GetType(NewIdFunction))
        SqliteFunction.RegisterFunction(GetType(CharIndexFunction))
    End Sub

    ' port 0 = a free loopback port, see Port after Start.
    Public Sub New(port As Integer, dataFolder As String, scriptFolder As String)
        oListener = New TcpListener(IPAddress.Loopback, port)
        sDataFolder = Path.GetFullPath(dataFolder)
        sScriptFolder = Path.GetFullPath(scriptFolder)
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return DirectCast(oListener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Start()
        Directory.CreateDirectory(sDataFolder)
        oListener.Start()
        Dim t As New Thread(AddressOf AcceptLoop) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub [Stop]()
        oListener.Stop()
        SyncLock clients
            For Each c In clients
                c.Close()
            Next
            clients.Clear()
        End SyncLock
    End Sub

    Private Sub AcceptLoop()
        Try
            Do
                Dim c = oListener.AcceptTcpClient()
                c.NoDelay = True
                SyncLock clients
                    clients.Add(c)
                End SyncLock
                Dim t As New Thread(Sub() RunSession(c)) With {.IsBackground = True}
                t.Start()
            Loop
        Catch ex As SocketException
            ' The listener was stopped.
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub RunSession(c As TcpClient)
        Try
            Using oSession As New TdsSession(Me, c.GetStream())
                oSession.Run()
            End Using
        Catch ex As IOException
            ' The client went away.
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("SQL Server stand-in: connection dropped: " & ex.ToString())
        Finally
            SyncLock clients
                clients.Remove(c)
            End SyncLock
            c.Close()
        End Try
    End Sub

    Private Function DatabaseFile(sName As String) As String
        If sName.Length = 0 OrElse sName <> Path.GetFileName(sName) OrElse sName.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
            Throw New TdsException(4060, String.Format("Cannot open database ""{0}"" requested by the login. The login failed.", sName))
        End If
        Return Path.Combine(sDataFolder, sName & ".sqlite")
    End Function

    ' Opens database sName; its file is created from <scriptFolder>/<sName>.sql when it does not exist yet.
    Friend Function OpenDatabase(sName As String) As SqliteConnection
        Dim sFile = DatabaseFile(sName)
        SyncLock oFileLock
            ' A database with no file is built from its script here, whereas SQL Server rejects a
            ' login to a database that does not exist with error 4060.
            If Not File.Exists(sFile) Then CreateDatabase(sName, sFile)
        End SyncLock
        Return OpenFile(sFile)
    End Function

    Private Shared Function OpenFile(sFile As String) As SqliteConnection
        Dim db As New SqliteConnection("Data Source=" & sFile)
        db.Open()
        Using cmd As New SqliteCommand("PRAGMA busy_timeout = 10000; PRAGMA foreign_keys = ON;", db)
            cmd.ExecuteNonQuery()
        End Using
        Return db
    End Function

    Private Sub CreateDatabase(sName As String, sFile As String)
        Dim sScript = Path.Combine(sScriptFolder, sName & ".sql")
        If Not File.Exists(sScript) Then
            Throw New TdsException(4060, String.Format("Cannot open database ""{0}"" requested by the login. The login failed.", sName))
        End If
        Dim sTemp = sFile & ".new"
        File.Delete(sTemp)
        Try
            Using db = OpenFile(sTemp)
                Using tr = db.BeginTransaction()
                    Dim iBatch As Integer = 0
                    For Each sBatch In SqlDialect.SplitBatches(File.ReadAllText(sScript))
                        iBatch += 1
                        For Each sStatement In SqlDialect.ToStatements(sBatch)
                            If TdsSession.IsSet(sStatement) Then Continue For
                            Try
                                Using cmd As New SqliteCommand(sStatement, db, tr)
                                    cmd.ExecuteNonQuery()
                                End Using
                            Catch ex As SqliteException
                                Throw New TdsException(5133, String.Format("Database ""{0}"" cannot be created: {1}, batch {2}: {3}", sName, sScript, iBatch, TdsSession.MessageOf(ex)))
                            End Try
                        Next
                    Next
                    tr.Commit()
                End Using
            End Using
            File.Move(sTemp, sFile)
        Finally
            File.Delete(sTemp)
        End Try
    End Sub

    ' BACKUP DATABASE: a copy of the database file (SQLite's VACUUM INTO, consistent while others use it).
    Friend Sub Backup(sName As String, sTarget As String)
        SyncLock oFileLock
            Using db = OpenDatabase(sName)
                File.Delete(sTarget)
                ' The backup is an SQLite file, which only Restore here can read, not a SQL Server
                ' backup set.
                Using cmd As New SqliteCommand("VACUUM INTO @f", db)
                    cmd.Parameters.Add(New SqliteParameter("@f", sTarget))
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End SyncLock
    End Sub

    ' RESTORE DATABASE: the backup file copied over the database file.
    Friend Sub Restore(sName As String, sSource As String)
        Dim header(15) As Byte
        If File.Exists(sSource) Then
            Using fs = File.OpenRead(sSource)
                fs.Read(header, 0, 16)
            End Using
        End If
        If Encoding.ASCII.GetString(header) <> "SQLite format 3" & ChrW(0) Then
            Throw New TdsException(3241, String.Format("The media family on device '{0}' is incorrectly formed. SQL Server cannot process this media family.", sSource))
        End If
        SyncLock oFileLock
            ' Other sessions' connections to the database are neither checked nor closed, whereas
            ' SQL Server refuses a restore while the database is in use.
            File.Copy(sSource, DatabaseFile(sName), True)
        End SyncLock
    End Sub
End Class
