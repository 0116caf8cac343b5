' Stand-in for SQL Server (not available here): builds one TDS reply (its tokens) and sends it in packets.
Friend Class TdsWriter
    Public Const TokDone As Byte = &HFD
    Public Const TokDoneProc As Byte = &HFE
    Public Const TokDoneInProc As Byte = &HFF
    Public Const DoneMore As Short = &H1
    Public Const DoneError As Short = &H2
    Public Const DoneCount As Short = &H10
    Public Const DoneAttention As Short = &H20
    Private Const PacketSize As Integer = 4096

    Private ReadOnly ms As New MemoryStream()
    Public ReadOnly W As New BinaryWriter(ms)
    ' Where the status of the last DONE token is: it is the end of the reply, so "more" is cleared there.
    Private iLastDone As Long = -1

    Public Sub BVarChar(s As String)
        W.Write(CByte(s.Length))
        W.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub UsVarChar(s As String)
        W.Write(CUShort(s.Length))
        W.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    ' Writes a 2-byte length to be filled in by EndLength.
    Private Function BeginLength() As Long
        W.Write(CUShort(0))
        Return ms.Position
    End Function

    Private Sub EndLength(lStart As Long)
        Dim lEnd = ms.Position
        ms.Position = lStart - 2
        W.Write(CUShort(lEnd - lStart))
        ms.Position = lEnd
    End Sub

    Public Sub EnvChange(bType As Byte, newValue As Byte(), oldValue As Byte())
        W.Write(CByte(&HE3))
        Dim l = BeginLength()
        W.Write(bType)
        W.Write(newValue)
        W.Write(oldValue)
        EndLength(l)
    End Sub

    Public Shared Function BVarCharBytes(s As String) As Byte()
        Dim b = Encoding.Unicode.GetBytes(s)
        Dim r(b.Length) As Byte
        r(0) = CByte(s.Length)
        b.CopyTo(r, 1)
        Return r
    End Function

    Public Sub LoginAck()
        W.Write(CByte(&HAD))
        Dim l = BeginLength()
        W.Write(CByte(1))
        W.Write(New Byte() {&H74, 0, 0, &H4})
        BVarChar("Microsoft SQL Server")
        W.Write(New Byte() {15, 0, 7, &HD0})
        EndLength(l)
    End Sub

    Public Sub ColMetadata(cols As List(Of TdsColumn))
        W.Write(CByte(&H81))
        W.Write(CUShort(cols.Count))
        For Each col In cols
            ' Every column is sent with user type 0 and flags 1 (nullable), whatever the column
            ' is, while SQL Server reports each column's own nullability in these flags.
            W.Write(0)
            W.Write(CUShort(1))
            col.WriteTypeInfo(W)
            BVarChar(If(col.Name.Length > 128, col.Name.Substring(0, 128), col.Name))
        Next
    End Sub

    Public Sub Row(cols As List(Of TdsColumn), values As Object())
        W.Write(CByte(&HD1))
        For i As Integer = 0 To cols.Count - 1
            cols(i).WriteValue(W, values(i))
        Next
    End Sub

    ' A DONE, DONEPROC or DONEINPROC token; it says "more" unless it is the last one of the reply.
    Public Sub Done(bToken As Byte, iStatus As Short, iCmd As Short, lCount As Long)
        W.Write(bToken)
        iLastDone = ms.Position
        W.Write(iStatus Or DoneMore)
        W.Write(iCmd)
        W.Write(lCount)
    End Sub

    Public Sub ReturnStatus()
        ' This stub always returns status 0, where SQL Server sends the value the procedure
        ' returned.
        W.Write(CByte(&H79))
        W.Write(0)
    End Sub

    Public Sub [Error](iNumber As Integer, sMessage As String, iLine As Integer)
        W.Write(CByte(&HAA))
        Dim l = BeginLength()
        W.Write(iNumber)
        ' State 1 and severity 16 are fixed here for every error, while SQL Server sends each
        ' error's own state and class.
        W.Write(CByte(1))
        W.Write(CByte(16))
        UsVarChar(sMessage)
        BVarChar("SqlServerStandIn")
        BVarChar("")
        W.Write(iLine)
        EndLength(l)
    End Sub

    Public Function ToArray() As Byte()
        Return ms.ToArray()
    End Function

    ' Sends the reply as packets of type 4 (tabular result) and empties the buffer.
    Public Sub Send(oStream As Stream)
        If iLastDone >= 0 Then
            ms.Position = iLastDone
            Dim iStatus = ms.ReadByte()
            ms.Position = iLastDone
            W.Write(CByte(iStatus And Not DoneMore))
        End If
        Dim data = ms.ToArray()
        Dim iPos As Integer = 0
        Dim bPacket As Byte = 1
        Do
            Dim iLen = Math.Min(PacketSize - 8, data.Length - iPos)
            Dim boLast = iPos + iLen >= data.Length
            Dim header As Byte() = {4, CByte(If(boLast, 1, 0)), CByte((iLen + 8) >> 8), CByte((iLen + 8) And &HFF), 0, 51, bPacket, 0}
            oStream.Write(header, 0, 8)
            oStream.Write(data, iPos, iLen)
            iPos += iLen
            bPacket = CByte((bPacket + 1) And &HFF)
            If boLast Then Exit Do
        Loop
        oStream.Flush()
        ms.SetLength(0)
        iLastDone = -1
    End Sub
End Class
