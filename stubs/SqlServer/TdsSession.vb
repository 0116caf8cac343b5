' Stand-in for SQL Server (not available here): one client connection: PRELOGIN, LOGIN7, SQL batches, RPC
' (sp_executesql) and attention; each statement runs on the session's SQLite connection.
Friend Class TdsException
    Inherits Exception
    Public ReadOnly Number As Integer

    Public Sub New(iNumber As Integer, sMessage As String)
        MyBase.New(sMessage)
        Number = iNumber
    End Sub
End Class

Friend Class TdsSession
    Implements IDisposable

    Private Shared ReadOnly rxBackup As New Regex("^BACKUP\s+DATABASE\s+\[?(\w+)\]?\s+TO\s+DISK\s*=\s*(?:N?'((?:[^']|'')*)'|(@\w+))", RegexOptions.IgnoreCase)
    Private Shared ReadOnly rxRestore As New Regex("^RESTORE\s+DATABASE\s+\[?(\w+)\]?\s+FROM\s+DISK\s*=\s*(?:N?'((?:[^']|'')*)'|(@\w+))", RegexOptions.IgnoreCase)
    Private ReadOnly oServer As TdsServer
    Private ReadOnly oStream As Stream
    Private ReadOnly oOut As New TdsWriter()
    Private db As SqliteConnection
    Private sDatabase As String

    Public Sub New(server As TdsServer, stream As Stream)
        oServer = server
        oStream = stream
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If db IsNot Nothing Then db.Dispose()
    End Sub

    ' SQLite's messages start with a line naming the result code; the line after it says what failed.
    Public Shared Function MessageOf(ex As Exception) As String
        Return If(TypeOf ex Is SqliteException, ex.Message.Substring(ex.Message.LastIndexOf(vbLf) + 1), ex.Message)
    End Function

    ' SET options: accepted and ignored.
    Public Shared Function IsSet(sStatement As String) As Boolean
        Return Regex.IsMatch(sStatement, "^SET\s", RegexOptions.IgnoreCase)
    End Function

    Public Sub Run()
        Do
            Dim bType As Byte
            Dim payload = ReadMessage(bType)
            If payload Is Nothing Then Return
            Select Case bType
                Case &H12 : Prelogin()
                Case &H10 : Login(payload)
                Case &H1
                    Dim iHeaders = BitConverter.ToInt32(payload, 0)
                    Execute(Encoding.Unicode.GetString(payload, iHeaders, payload.Length - iHeaders), Nothing, False)
                Case &H3 : Rpc(payload)
                Case &H6 : oOut.Done(TdsWriter.TokDone, TdsWriter.DoneAttention, 0, 0)
                Case Else
                    oOut.Error(50000, String.Format("Request type 0x{0:X2} is not supported.", bType), 1)
                    oOut.Done(TdsWriter.TokDone, TdsWriter.DoneError, 0, 0)
            End Select
            oOut.Send(oStream)
        Loop
    End Sub

    ' One client message (it may span packets); Nothing when the client has closed the connection.
    Private Function ReadMessage(ByRef bType As Byte) As Byte()
        Dim header(7) As Byte
        Using ms As New MemoryStream()
            Do
                If Not ReadExact(header, 8) Then Return Nothing
                bType = header(0)
                Dim data((header(2) * 256 + header(3)) - 9) As Byte
                If Not ReadExact(data, data.Length) Then Return Nothing
                ms.Write(data, 0, data.Length)
            Loop Until (header(1) And 1) = 1
            Return ms.ToArray()
        End Using
    End Function

    Private Function ReadExact(buffer As Byte(), iCount As Integer) As Boolean
        Dim iPos As Integer = 0
        While iPos < iCount
            Dim iRead = oStream.Read(buffer, iPos, iCount - iPos)
            If iRead <= 0 Then Return False
            iPos += iRead
        End While
        Return True
    End Function

    ' VERSION 15.0.2000, ENCRYPTION not supported (the client goes on in clear), MARS off.
    Private Sub Prelogin()
        oOut.W.Write(New Byte() {0, 0, 16, 0, 6, 1, 0, 22, 0, 1, 4, 0, 23, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2, 0})
    End Sub

    Private Sub Login(payload As Byte())
        ' Only the database name is read from LOGIN7, so any user name and password are accepted,
        ' whereas SQL Server checks them and fails a bad login with error 18456.
        Dim sName = Encoding.Unicode.GetString(payload, BitConverter.ToUInt16(payload, 68), BitConverter.ToUInt16(payload, 70) * 2)
        If sName.Length = 0 Then sName = "master"
        Try
            db = oServer.OpenDatabase(sName)
            sDatabase = sName
        Catch ex As Exception
            oOut.Error(If(TypeOf ex Is TdsException, DirectCast(ex, TdsException).Number, 4060), ex.Message, 1)
            oOut.Done(TdsWriter.TokDone, TdsWriter.DoneError, 0, 0)
            Return
        End Try
        oOut.EnvChange(1, TdsWriter.BVarCharBytes(sName), TdsWriter.BVarCharBytes("master"))
        oOut.EnvChange(7, New Byte() {5, &H9, &H4, &HD0, &H0, &H34}, New Byte() {0})
        ' The packet size the client asks for in LOGIN7 is not read, and 4096 is always reported,
        ' whereas SQL Server grants the size the client requests.
        oOut.EnvChange(4, TdsWriter.BVarCharBytes("4096"), TdsWriter.BVarCharBytes("4096"))
        oOut.LoginAck()
        oOut.Done(TdsWriter.TokDone, 0, 0, 0)
    End Sub

    ' RPC: only sp_executesql (by id 10 or by name): statement, declarations, then the values.
    Private Sub Rpc(payload As Byte())
        Dim sProc As String = Nothing
        Dim params As New List(Of KeyValuePair(Of String, Object))
        Try
            Using r As New BinaryReader(New MemoryStream(payload))
                r.ReadBytes(r.ReadInt32() - 4)
                Dim iNameLen As Integer = r.ReadUInt16()
                If iNameLen = &HFFFF Then
                    Dim iProc = r.ReadUInt16()
                    sProc = If(iProc = 10, "sp_executesql", "#" & iProc)
                Else
                    sProc = Encoding.Unicode.GetString(r.ReadBytes(iNameLen * 2))
                End If
                r.ReadUInt16()
                While r.BaseStream.Position < r.BaseStream.Length
                    Dim sName = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
                    ' The status byte is skipped, so OUTPUT parameters never get values back,
                    ' whereas SQL Server returns them as RETURNVALUE tokens.
                    r.ReadByte()
                    params.Add(New KeyValuePair(Of String, Object)(sName, TdsColumn.ReadParameter(r)))
                End While
            End Using
            If Not Regex.IsMatch(sProc, "^((sys|dbo)\.)?sp_executesql$", RegexOptions.IgnoreCase) Then
                Throw New TdsException(2812, String.Format("Could not find stored procedure '{0}'.", sProc))
            End If
        Catch ex As Exception
            oOut.Error(If(TypeOf ex Is TdsException, DirectCast(ex, TdsException).Number, 50000), ex.Message, 1)
            oOut.Done(TdsWriter.TokDoneProc, TdsWriter.DoneError, 0, 0)
            Return
        End Try
        If params.Count > 2 Then
            Execute(CStr(params(0).Value), params.GetRange(2, params.Count - 2), True)
        Else
            Execute(CStr(params(0).Value), Nothing, True)
        End If
    End Sub

    ' Runs the statements of a batch or of sp_executesql; the first error ends it.
    Private Sub Execute(sSql As String, params As List(Of KeyValuePair(Of String, Object)), boRpc As Boolean)
        Dim bDone As Byte = If(boRpc, TdsWriter.TokDoneInProc, TdsWriter.TokDone)
        Dim iCount As Integer = 0
        Try
            For Each sStatement In SqlDialect.ToStatements(sSql)
                RunStatement(sStatement, params, bDone)
                iCount += 1
            Next
        Catch ex As Exception
            oOut.Error(If(TypeOf ex Is TdsException, DirectCast(ex, TdsException).Number, 50000), MessageOf(ex), 1)
            oOut.Done(If(boRpc, TdsWriter.TokDoneProc, TdsWriter.TokDone), TdsWriter.DoneError, 0, 0)
            Return
        End Try
        If boRpc Then
            oOut.ReturnStatus()
            oOut.Done(TdsWriter.TokDoneProc, 0, 0, 0)
        ElseIf iCount = 0 Then
            oOut.Done(TdsWriter.TokDone, 0, 0, 0)
        End If
    End Sub

    ' The file of BACKUP/RESTORE: a literal, or the value of the named parameter.
    Private Shared Function DiskFile(m As Match, params As List(Of KeyValuePair(Of String, Object))) As String
        If Not m.Groups(3).Success Then Return m.Groups(2).Value.Replace("''", "'")
        Return CStr(params.First(Function(p) String.Equals(p.Key, m.Groups(3).Value, StringComparison.OrdinalIgnoreCase)).Value)
    End Function

    Private Sub RunStatement(sStatement As String, params As List(Of KeyValuePair(Of String, Object)), bDone As Byte)
        If IsSet(sStatement) Then
            oOut.Done(bDone, 0, 0, 0)
            Return
        End If
        Dim m = rxBackup.Match(sStatement)
        If m.Success Then
            oServer.Backup(m.Groups(1).Value, DiskFile(m, params))
            oOut.Done(bDone, 0, 0, 0)
            Return
        End If
        m = rxRestore.Match(sStatement)
        If m.Success Then
            ' The session's own connection to that database is closed while its file is replaced.
            Dim boOwn = String.Equals(m.Groups(1).Value, sDatabase, StringComparison.OrdinalIgnoreCase)
            If boOwn Then db.Close()
            Try
                oServer.Restore(m.Groups(1).Value, DiskFile(m, params))
            Finally
                If boOwn Then db = oServer.OpenDatabase(sDatabase)
            End Try
            oOut.Done(bDone, 0, 0, 0)
            Return
        End If
        Dim iCmd As Short = 0
        Select Case Regex.Match(sStatement, "^\w*").Value.ToUpperInvariant()
            Case "SELECT", "WITH" : iCmd = &HC1
            Case "INSERT" : iCmd = &HC3
            Case "DELETE" : iCmd = &HC4
            Case "UPDATE" : iCmd = &HC5
        End Select
        Using cmd As New SqliteCommand(sStatement, db)
            If params IsNot Nothing Then
                For Each p In params
                    If Regex.IsMatch(sStatement, Regex.Escape(p.Key) & "\b", RegexOptions.IgnoreCase) Then
                        cmd.Parameters.Add(New SqliteParameter(p.Key, If(p.Value, DBNull.Value)))
                    End If
                Next
            End If
            Using r = cmd.ExecuteReader()
                If r.FieldCount = 0 Then
                    oOut.Done(bDone, If(iCmd = 0, 0S, TdsWriter.DoneCount), iCmd, Math.Max(r.RecordsAffected, 0))
                    Return
                End If
                Dim cols As New List(Of TdsColumn)
                For i As Integer = 0 To r.FieldCount - 1
                    cols.Add(TdsColumn.FromDeclared(r.GetName(i), r.GetDataTypeName(i)))
                Next
                Dim rows As New List(Of Object())
                While r.Read()
                    Dim values(r.FieldCount - 1) As Object
                    r.GetValues(values)
                    rows.Add(values)
                End While
                For i As Integer = 0 To cols.Count - 1
                    If cols(i) Is Nothing Then cols(i) = TdsColumn.FromValues(r.GetName(i), rows, i)
                    cols(i).Fit(rows, i)
                Next
                ' The result is built apart, so a value that does not convert leaves no half row behind.
                Dim oResult As New TdsWriter()
                oResult.ColMetadata(cols)
                For Each values In rows
                    oResult.Row(cols, values)
                Next
                oOut.W.Write(oResult.ToArray())
                oOut.Done(bDone, TdsWriter.DoneCount, &HC1S, rows.Count)
            End Using
        End Using
    End Sub
End Class
