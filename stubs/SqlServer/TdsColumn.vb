' Stand-in for SQL Server (not available here): the SQL Server column types reported to the client, taken from the
' declared SQLite types (or from the values of an expression), and the TDS forms of values and RPC parameters.

Friend Enum enKind
    Guid
    Bit
    TinyInt
    SmallInt
    Int
    BigInt
    DateTime
    Float
    Real
    [Decimal]
    Money
    NVarChar
    VarBinary
End Enum

Friend Class TdsColumn
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly BaseDate As New DateTime(1900, 1, 1)
    Private Const DayTicks300 As Integer = 300 * 86400
    ' How dates are kept in SQLite: sortable text.
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private Shared ReadOnly rxStoredDate As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}\.\d{3}$")
    Private Shared ReadOnly rxStoredGuid As New Regex("^[0-9A-F]{8}-(?:[0-9A-F]{4}-){3}[0-9A-F]{12}$")

    Public Name As String
    Public Kind As enKind
    ' Characters for NVarChar, bytes for VarBinary; -1 = MAX.
    Public Length As Integer
    Public Precision As Byte = 18
    Public Scale As Byte

    ' The column for a declared type such as "NVARCHAR(50)" or "DECIMAL(18,3)"; Nothing when empty or unknown.
    Public Shared Function FromDeclared(sName As String, sDecl As String) As TdsColumn
        Dim m = Regex.Match(If(sDecl, "").ToUpperInvariant(), "^\s*(\w+)\s*(?:\(\s*(-?\d+)\s*(?:,\s*(\d+)\s*)?\))?")
        If Not m.Success Then Return Nothing
        Dim col As New TdsColumn With {.Name = sName}
        Dim iArg As Integer = If(m.Groups(2).Success, CInt(m.Groups(2).Value), -1)
        Select Case m.Groups(1).Value
            Case "UNIQUEIDENTIFIER" : col.Kind = enKind.Guid
            Case "BIT" : col.Kind = enKind.Bit
            Case "TINYINT" : col.Kind = enKind.TinyInt
            Case "SMALLINT" : col.Kind = enKind.SmallInt
            Case "INT", "INTEGER" : col.Kind = enKind.Int
            Case "BIGINT" : col.Kind = enKind.BigInt
            ' SMALLDATETIME, DATETIME2 and DATE columns are all reported as datetime here, whereas
            ' SQL Server reports each as its own type.
            Case "DATETIME", "SMALLDATETIME", "DATETIME2", "DATE" : col.Kind = enKind.DateTime
            Case "FLOAT" : col.Kind = enKind.Float
            Case "REAL" : col.Kind = enKind.Real
            Case "DECIMAL", "NUMERIC"
                col.Kind = enKind.Decimal
                ' Precision is capped at 28 here, the most a .NET Decimal holds, while SQL Server
                ' accepts DECIMAL and NUMERIC precision up to 38.
                If iArg > 0 Then col.Precision = CByte(Math.Min(iArg, 28))
                If m.Groups(3).Success Then col.Scale = CByte(Math.Min(CInt(m.Groups(3).Value), col.Precision))
            Case "MONEY", "SMALLMONEY" : col.Kind = enKind.Money
            ' VARCHAR and CHAR columns are reported as Unicode nvarchar here, whereas SQL Server
            ' reports them as varchar and char in the column's code page.
            Case "NVARCHAR", "VARCHAR", "NCHAR", "CHAR"
                col.Kind = enKind.NVarChar
                ' A length above 4000 becomes MAX here even for VARCHAR, whereas SQL Server keeps
                ' varchar lengths up to 8000.
                col.Length = If(iArg > 0 AndAlso iArg <= 4000, iArg, -1)
            ' TEXT and NTEXT are reported as nvarchar(max), and IMAGE, below, as varbinary(max),
            ' whereas SQL Server sends the text, ntext and image types.
            Case "NTEXT", "TEXT" : col.Kind = enKind.NVarChar : col.Length = -1
            Case "VARBINARY", "BINARY"
                col.Kind = enKind.VarBinary
                col.Length = If(iArg > 0 AndAlso iArg <= 8000, iArg, -1)
            Case "IMAGE", "BLOB" : col.Kind = enKind.VarBinary : col.Length = -1
            Case Else : Return Nothing
        End Select
        Return col
    End Function

    ' The column for an expression, from the values SQLite gave (integer, real, text, blob or NULL); text that is
    ' all in the stored form of dates or GUIDs (e.g. ISNULL(dtDoc, dtCreazione)) gives DateTime or Guid.
    Public Shared Function FromValues(sName As String, rows As List(Of Object()), i As Integer) As TdsColumn
        Dim col As New TdsColumn With {.Name = sName, .Kind = enKind.Int}
        Dim boAny As Boolean = False
        Dim boDates As Boolean = True
        Dim boGuids As Boolean = True
        For Each row In rows
            Dim o = row(i)
            If o Is DBNull.Value Then Continue For
            boAny = True
            boDates = boDates AndAlso TypeOf o Is String AndAlso rxStoredDate.IsMatch(CStr(o))
            boGuids = boGuids AndAlso TypeOf o Is String AndAlso rxStoredGuid.IsMatch(CStr(o))
            If TypeOf o Is Byte() Then
                col.Kind = enKind.VarBinary
            ElseIf col.Kind = enKind.VarBinary Then
            ElseIf TypeOf o Is String Then
                col.Kind = enKind.NVarChar
            ElseIf col.Kind = enKind.NVarChar Then
            ElseIf TypeOf o Is Double OrElse TypeOf o Is Decimal Then
                col.Kind = enKind.Float
            ElseIf col.Kind = enKind.Int AndAlso TypeOf o Is Long AndAlso (CLng(o) > Integer.MaxValue OrElse CLng(o) < Integer.MinValue) Then
                col.Kind = enKind.BigInt
            End If
        Next
        If Not boAny Then
            col.Kind = enKind.NVarChar
        ElseIf boDates Then
            col.Kind = enKind.DateTime
        ElseIf boGuids Then
            col.Kind = enKind.Guid
        End If
        col.Length = If(col.Kind = enKind.NVarChar, 4000, 8000)
        Return col
    End Function

    ' Widens a text or binary column to MAX when a value does not fit the declared length.
    Public Sub Fit(rows As List(Of Object()), i As Integer)
        If Length < 0 OrElse (Kind <> enKind.NVarChar AndAlso Kind <> enKind.VarBinary) Then Return
        For Each row In rows
            Dim o = row(i)
            If (TypeOf o Is String AndAlso CStr(o).Length > Length) OrElse (TypeOf o Is Byte() AndAlso DirectCast(o, Byte()).Length > Length) Then
                Length = -1
                Return
            End If
        Next
    End Sub

    ' TYPE_INFO of COLMETADATA.
    Public Sub WriteTypeInfo(w As BinaryWriter)
        Select Case Kind
            Case enKind.Guid : w.Write(New Byte() {&H24, 16})
            Case enKind.Bit : w.Write(New Byte() {&H68, 1})
            Case enKind.TinyInt : w.Write(New Byte() {&H26, 1})
            Case enKind.SmallInt : w.Write(New Byte() {&H26, 2})
            Case enKind.Int : w.Write(New Byte() {&H26, 4})
            Case enKind.BigInt : w.Write(New Byte() {&H26, 8})
            Case enKind.DateTime : w.Write(New Byte() {&H6F, 8})
            Case enKind.Float : w.Write(New Byte() {&H6D, 8})
            Case enKind.Real : w.Write(New Byte() {&H6D, 4})
            Case enKind.Decimal : w.Write(New Byte() {&H6A, 17, Precision, Scale})
            Case enKind.Money : w.Write(New Byte() {&H6E, 8})
            Case enKind.NVarChar
                w.Write(CByte(&HE7))
                w.Write(CUShort(If(Length < 0, &HFFFF, Length * 2)))
                w.Write(Collation)
            Case enKind.VarBinary
                w.Write(CByte(&HA5))
                w.Write(CUShort(If(Length < 0, &HFFFF, Length)))
        End Select
    End Sub

    ' One value of a ROW, converted from what SQLite gave to this column's type.
    Public Sub WriteValue(w As BinaryWriter, o As Object)
        Dim ci = CultureInfo.InvariantCulture
        Dim boNull As Boolean = o Is Nothing OrElse o Is DBNull.Value
        Select Case Kind
            Case enKind.NVarChar, enKind.VarBinary
                Dim data As Byte() = Nothing
                If Not boNull Then
                    If Kind = enKind.VarBinary Then
                        data = If(TypeOf o Is Byte(), DirectCast(o, Byte()), Encoding.UTF8.GetBytes(System.Convert.ToString(o, ci)))
                    ElseIf TypeOf o Is DateTime Then
                        data = Encoding.Unicode.GetBytes(CDate(o).ToString(DateFormat, ci))
                    Else
                        data = Encoding.Unicode.GetBytes(If(TypeOf o Is Byte(), Encoding.UTF8.GetString(DirectCast(o, Byte())), System.Convert.ToString(o, ci)))
                    End If
                End If
                If Length >= 0 Then
                    w.Write(CUShort(If(data Is Nothing, &HFFFF, data.Length)))
                    If data IsNot Nothing Then w.Write(data)
                ElseIf data Is Nothing Then
                    w.Write(-1L)
                Else
                    ' PLP: total length, one chunk, terminator.
                    w.Write(CLng(data.Length))
                    If data.Length > 0 Then
                        w.Write(data.Length)
                        w.Write(data)
                    End If
                    w.Write(0)
                End If
                Return
        End Select
        If boNull Then
            w.Write(CByte(0))
            Return
        End If
        Select Case Kind
            Case enKind.Guid
                Dim g As Guid
                If TypeOf o Is Guid Then
                    g = DirectCast(o, Guid)
                ElseIf TypeOf o Is Byte() Then
                    g = New Guid(DirectCast(o, Byte()))
                Else
                    g = Guid.Parse(CStr(o))
                End If
                w.Write(CByte(16))
                w.Write(g.ToByteArray())
            Case enKind.Bit
                w.Write(CByte(1))
                w.Write(CByte(If(ToBoolean(o), 1, 0)))
            Case enKind.TinyInt
                w.Write(CByte(1))
                w.Write(System.Convert.ToByte(o, ci))
            Case enKind.SmallInt
                w.Write(CByte(2))
                w.Write(System.Convert.ToInt16(o, ci))
            Case enKind.Int
                w.Write(CByte(4))
                w.Write(System.Convert.ToInt32(o, ci))
            Case enKind.BigInt
                w.Write(CByte(8))
                w.Write(System.Convert.ToInt64(o, ci))
            Case enKind.DateTime
                Dim d As DateTime = If(TypeOf o Is DateTime, CDate(o), DateTime.Parse(System.Convert.ToString(o, ci), ci))
                Dim iDays As Integer = (d.Date - BaseDate).Days
                Dim iTime As Integer = CInt(Math.Round(d.TimeOfDay.Ticks * 3 / 100000.0))
                If iTime >= DayTicks300 Then
                    iDays += 1
                    iTime -= DayTicks300
                End If
                w.Write(CByte(8))
                w.Write(iDays)
                w.Write(iTime)
            Case enKind.Float
                w.Write(CByte(8))
                w.Write(System.Convert.ToDouble(o, ci))
            Case enKind.Real
                w.Write(CByte(4))
                w.Write(System.Convert.ToSingle(o, ci))
            Case enKind.Decimal
                Dim v As Decimal = Math.Round(System.Convert.ToDecimal(o, ci), Scale)
                Dim bits = Decimal.GetBits(Decimal.Truncate(Math.Abs(v) * CDec(10 ^ Scale)))
                w.Write(CByte(17))
                w.Write(CByte(If(v < 0, 0, 1)))
                w.Write(bits(0))
                w.Write(bits(1))
                w.Write(bits(2))
                w.Write(0)
            Case enKind.Money
                Dim l As Long = CLng(Math.Round(System.Convert.ToDecimal(o, ci) * 10000D))
                w.Write(CByte(8))
                w.Write(CInt(l >> 32))
                w.Write(CInt(l And &HFFFFFFFFL))
        End Select
    End Sub

    Private Shared Function ToBoolean(o As Object) As Boolean
        If TypeOf o Is String Then
            Dim s = CStr(o).Trim()
            Return s = "1" OrElse s.Equals("true", StringComparison.OrdinalIgnoreCase)
        End If
        Return System.Convert.ToBoolean(o, CultureInfo.InvariantCulture)
    End Function

    ' Reads one RPC parameter (TYPE_INFO and value) and gives what SQLite binds: Nothing for NULL, else
    ' String, Long, Double or Byte(); GUIDs as upper-case text, dates as sortable text, BIT as 0/1.
    Public Shared Function ReadParameter(r As BinaryReader) As Object
        Dim bType As Byte = r.ReadByte()
        Select Case bType
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                r.ReadByte()
                Dim iLen As Integer = r.ReadByte()
                If iLen = 0 Then Return Nothing
                Select Case bType
                    Case &H26
                        Select Case iLen
                            Case 1 : Return CLng(r.ReadByte())
                            Case 2 : Return CLng(r.ReadInt16())
                            Case 4 : Return CLng(r.ReadInt32())
                            Case Else : Return r.ReadInt64()
                        End Select
                    Case &H68 : Return CLng(If(r.ReadByte() <> 0, 1, 0))
                    Case &H6D : Return If(iLen = 4, CDbl(r.ReadSingle()), r.ReadDouble())
                    Case &H6E
                        If iLen = 4 Then Return r.ReadInt32() / 10000.0
                        Dim iHigh As Long = r.ReadInt32()
                        Return CDbl(CDec((iHigh << 32) Or CLng(r.ReadUInt32())) / 10000D)
                    Case &H6F
                        Dim d As DateTime
                        If iLen = 4 Then
                            d = BaseDate.AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
                        Else
                            d = BaseDate.AddDays(r.ReadInt32())
                            d = d.AddTicks(CLng(Math.Round(r.ReadInt32() * 100000.0 / 3)))
                        End If
                        Return d.ToString(DateFormat, CultureInfo.InvariantCulture)
                    Case Else : Return New Guid(r.ReadBytes(16)).ToString("D").ToUpperInvariant()
                End Select
            Case &H6A, &H6C ' DECIMALN NUMERICN
                r.ReadByte()
                r.ReadByte()
                Dim bScale As Byte = r.ReadByte()
                Dim iLen As Integer = r.ReadByte()
                If iLen = 0 Then Return Nothing
                Dim boPositive As Boolean = r.ReadByte() = 1
                Dim mag(15) As Byte
                Array.Copy(r.ReadBytes(iLen - 1), mag, iLen - 1)
                ' Only magnitudes that fit 96 bits are accepted, which is about 28 digits, whereas
                ' SQL Server takes decimal parameters of up to 38 digits.
                If BitConverter.ToInt32(mag, 12) <> 0 Then Throw New OverflowException("Decimal parameter out of range.")
                Return CDbl(New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), Not boPositive, bScale))
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' NVARCHAR VARCHAR NCHAR CHAR VARBINARY BINARY
                Dim iMax As Integer = r.ReadUInt16()
                Dim boText As Boolean = bType <> &HA5 AndAlso bType <> &HAD
                If boText Then r.ReadBytes(5)
                Dim data As Byte()
                If iMax = &HFFFF Then
                    data = ReadPlp(r)
                Else
                    Dim iLen As Integer = r.ReadUInt16()
                    data = If(iLen = &HFFFF, Nothing, r.ReadBytes(iLen))
                End If
                Return Decode(data, bType)
            Case &H63, &H23, &H22 ' NTEXT TEXT IMAGE
                r.ReadInt32()
                If bType <> &H22 Then r.ReadBytes(5)
                Dim iLen As Integer = r.ReadInt32()
                Return Decode(If(iLen = -1, Nothing, r.ReadBytes(iLen)), bType)
        End Select
        ' Only the listed types are read, so a date, datetime2, time, xml or table-valued
        ' parameter fails here, whereas SQL Server accepts them.
        Throw New NotSupportedException(String.Format("Parameter type 0x{0:X2} is not supported.", bType))
    End Function

    Private Shared Function ReadPlp(r As BinaryReader) As Byte()
        If r.ReadUInt64() = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Using ms As New MemoryStream()
            Do
                Dim iChunk As Integer = r.ReadInt32()
                If iChunk = 0 Then Exit Do
                ms.Write(r.ReadBytes(iChunk), 0, iChunk)
            Loop
            Return ms.ToArray()
        End Using
    End Function

    Private Shared Function Decode(data As Byte(), bType As Byte) As Object
        If data Is Nothing Then Return Nothing
        Select Case bType
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(data)
            ' Code page 1252 is always used, and the collation skipped above is ignored, whereas
            ' SQL Server decodes varchar data with the code page of its collation.
            Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(1252).GetString(data)
            Case Else : Return data
        End Select
    End Function
End Class
