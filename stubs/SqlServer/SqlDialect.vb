' Stand-in for SQL Server (not available here): turns the T-SQL that the program, its framework stand-in and its
' database script send into SQLite's dialect, and splits scripts and batches into statements.
Friend Module SqlDialect
    ' Literals are taken out of the text while it is rewritten and stand there as \x01n\x02.
    Private ReadOnly rxPlaceholder As New Regex("\x01(\d+)\x02")
    Private ReadOnly rxGuid As New Regex("^[0-9a-fA-F]{8}-(?:[0-9a-fA-F]{4}-){3}[0-9a-fA-F]{12}$")
    Private ReadOnly rxDate As New Regex("^\d{4}-\d{2}-\d{2}(?:[ T]\d{2}:\d{2}(?::\d{2}(?:\.\d{1,7})?)?)?$")
    Private ReadOnly rxTop As New Regex("\bTOP\s*(?:\(\s*(\d+)\s*\)|(\d+))\s*", RegexOptions.IgnoreCase)
    Private ReadOnly rxStatementStart As New Regex("\G(INSERT|UPDATE|DELETE|CREATE|DROP|ALTER)\b(?<!\bON\s+\w+)", RegexOptions.IgnoreCase)
    Private ReadOnly rxCast As New Regex("\b(CAST|CONVERT)\s*\(", RegexOptions.IgnoreCase)
    Private ReadOnly rxColumn As New Regex("^(\s*(?:\[[^\]]+\]|""[^""]+""|\w+)\s+)\[?(\w+)\]?(?:\s*\(\s*(\w+)\s*(?:,\s*(\d+)\s*)?\))?(.*)$", RegexOptions.Singleline)
    Private ReadOnly NocaseTypes As String() = {"NVARCHAR", "VARCHAR", "NCHAR", "CHAR", "NTEXT", "TEXT", "UNIQUEIDENTIFIER"}
    Private Const SqliteNow As String = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"

    ' The batches of a script, separated by lines holding only GO.
    Public Function SplitBatches(sScript As String) As List(Of String)
        Dim batches As New List(Of String)
        For Each s In Regex.Split(sScript, "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            If s.Trim().Length > 0 Then batches.Add(s)
        Next
        Return batches
    End Function

    ' The statements of a batch, each rewritten for SQLite.
    Public Function ToStatements(sBatch As String) As List(Of String)
        Dim literals As New List(Of Object)
        Dim statements As New List(Of String)
        For Each s In SplitStatements(Lex(sBatch, literals))
            If s.Trim().Length = 0 Then Continue For
            s = Rewrite(s.Trim())
            statements.Add(rxPlaceholder.Replace(s, Function(m) Quote(literals(CInt(m.Groups(1).Value)))))
        Next
        Return statements
    End Function

    ' T-SQL needs no ";" between statements: a new one also starts at INSERT, UPDATE, DELETE, CREATE, DROP or
    ' ALTER outside parentheses (not after ON, as in ON DELETE CASCADE).
    Private Function SplitStatements(s As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim iDepth As Integer = 0
        Dim iStart As Integer = 0
        For i As Integer = 0 To s.Length - 1
            Select Case s(i)
                Case "("c : iDepth += 1
                Case ")"c : iDepth -= 1
                Case ";"c
                    parts.Add(s.Substring(iStart, i - iStart))
                    iStart = i + 1
                Case Else
                    If iDepth = 0 AndAlso i > iStart AndAlso (Char.IsWhiteSpace(s(i - 1)) OrElse s(i - 1) = ")"c) AndAlso rxStatementStart.IsMatch(s, i) Then
                        parts.Add(s.Substring(iStart, i - iStart))
                        iStart = i
                    End If
            End Select
        Next
        parts.Add(s.Substring(iStart))
        Return parts
    End Function

    Private Function Quote(o As Object) As String
        If TypeOf o Is Byte() Then Return "X'" & BitConverter.ToString(DirectCast(o, Byte())).Replace("-", "") & "'"
        Return "'" & CStr(o).Replace("'", "''") & "'"
    End Function

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c OrElse c = "$"c
    End Function

    ' Removes comments and takes out string literals (N'..' too; GUIDs upper-cased, ISO dates in the stored form)
    ' and 0x.. binary literals.
    Private Function Lex(sSql As String, literals As List(Of Object)) As String
        Dim sb As New StringBuilder()
        Dim i As Integer = 0
        Dim n As Integer = sSql.Length
        While i < n
            Dim c As Char = sSql(i)
            Dim cNext As Char = If(i + 1 < n, sSql(i + 1), ChrW(0))
            If c = "'"c Then
                Dim lit As New StringBuilder()
                i += 1
                While i < n
                    If sSql(i) = "'"c Then
                        If i + 1 < n AndAlso sSql(i + 1) = "'"c Then
                            lit.Append("'"c)
                            i += 2
                            Continue While
                        End If
                        Exit While
                    End If
                    lit.Append(sSql(i))
                    i += 1
                End While
                i += 1
                If sb.Length > 0 AndAlso Char.ToUpperInvariant(sb(sb.Length - 1)) = "N"c AndAlso (sb.Length = 1 OrElse Not IsWordChar(sb(sb.Length - 2))) Then
                    sb.Length -= 1
                End If
                Dim sLit = lit.ToString()
                If rxGuid.IsMatch(sLit) Then
                    sLit = sLit.ToUpperInvariant()
                ElseIf rxDate.IsMatch(sLit) Then
                    sLit = DateTime.Parse(sLit, CultureInfo.InvariantCulture).ToString(TdsColumn.DateFormat, CultureInfo.InvariantCulture)
                End If
                AddLiteral(sb, literals, sLit)
            ElseIf c = "-"c AndAlso cNext = "-"c Then
                While i < n AndAlso sSql(i) <> vbLf
                    i += 1
                End While
                sb.Append(" "c)
            ElseIf c = "/"c AndAlso cNext = "*"c Then
                Dim iEnd = sSql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(iEnd < 0, n, iEnd + 2)
                sb.Append(" "c)
            ElseIf c = "["c OrElse c = """"c Then
                Dim iEnd = sSql.IndexOf(If(c = "["c, "]"c, """"c), i + 1)
                If iEnd < 0 Then iEnd = n - 1
                sb.Append(sSql, i, iEnd - i + 1)
                i = iEnd + 1
            ElseIf c = "0"c AndAlso (cNext = "x"c OrElse cNext = "X"c) AndAlso (i = 0 OrElse Not IsWordChar(sSql(i - 1))) Then
                Dim iEnd = i + 2
                While iEnd < n AndAlso Uri.IsHexDigit(sSql(iEnd))
                    iEnd += 1
                End While
                Dim sHex = sSql.Substring(i + 2, iEnd - i - 2)
                If sHex.Length Mod 2 = 1 Then sHex = "0" & sHex
                Dim data(sHex.Length \ 2 - 1) As Byte
                For k As Integer = 0 To data.Length - 1
                    data(k) = Convert.ToByte(sHex.Substring(k * 2, 2), 16)
                Next
                AddLiteral(sb, literals, data)
                i = iEnd
            Else
                sb.Append(c)
                i += 1
            End If
        End While
        Return sb.ToString()
    End Function

    Private Sub AddLiteral(sb As StringBuilder, literals As List(Of Object), o As Object)
        sb.Append(ChrW(1)).Append(literals.Count).Append(ChrW(2))
        literals.Add(o)
    End Sub

    ' Index of the ")" that closes the level iStart is in, or -1.
    Private Function FindClose(s As String, iStart As Integer) As Integer
        Dim iDepth As Integer = 0
        For i As Integer = iStart To s.Length - 1
            If s(i) = "("c Then
                iDepth += 1
            ElseIf s(i) = ")"c Then
                If iDepth = 0 Then Return i
                iDepth -= 1
            End If
        Next
        Return -1
    End Function

    ' Splits at the commas that are not inside parentheses.
    Private Function SplitTop(s As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim iDepth As Integer = 0
        Dim iStart As Integer = 0
        For i As Integer = 0 To s.Length - 1
            Select Case s(i)
                Case "("c : iDepth += 1
                Case ")"c : iDepth -= 1
                Case ","c
                    If iDepth = 0 Then
                        parts.Add(s.Substring(iStart, i - iStart))
                        iStart = i + 1
                    End If
            End Select
        Next
        parts.Add(s.Substring(iStart))
        Return parts
    End Function

    Private Function Rewrite(s As String) As String
        s = Regex.Replace(s, "\[?\bdbo\]?\.", "", RegexOptions.IgnoreCase)
        ' GETDATE() becomes local-time text with fractional seconds, built by strftime, where SQL
        ' Server returns a datetime value.
        s = Regex.Replace(s, "\bGETDATE\s*\(\s*\)", SqliteNow, RegexOptions.IgnoreCase)
        s = Regex.Replace(s, "\bISNULL\s*\(", "IFNULL(", RegexOptions.IgnoreCase)
        ' Both become the connection's last inserted rowid, so @@IDENTITY and SCOPE_IDENTITY()
        ' always agree in this stub. In SQL Server, only @@IDENTITY picks up identity values that
        ' triggers create in other scopes.
        s = Regex.Replace(s, "\bSCOPE_IDENTITY\s*\(\s*\)|@@IDENTITY\b", "last_insert_rowid()", RegexOptions.IgnoreCase)
        s = RewriteCasts(s)
        ' SELECT TOP n ... → SELECT ... LIMIT n, at the end of the (sub)query TOP belongs to.
        Do
            Dim m = rxTop.Match(s)
            If Not m.Success Then Exit Do
            Dim iAfter = m.Index + m.Length
            Dim iEnd = FindClose(s, iAfter)
            If iEnd < 0 Then iEnd = s.Length
            s = s.Substring(0, m.Index) & s.Substring(iAfter, iEnd - iAfter) & " LIMIT " & m.Groups(1).Value & m.Groups(2).Value & " " & s.Substring(iEnd)
        Loop
        If Regex.IsMatch(s, "^CREATE\s+TABLE\b", RegexOptions.IgnoreCase) Then s = RewriteCreateTable(s)
        Return s
    End Function

    ' CAST(x AS t) and CONVERT(t, x [, style]) with SQLite's types; GUIDs and dates are kept as text.
    Private Function RewriteCasts(s As String) As String
        Dim matches = rxCast.Matches(s)
        For k As Integer = matches.Count - 1 To 0 Step -1
            Dim m = matches(k)
            Dim iOpen = m.Index + m.Length
            Dim iClose = FindClose(s, iOpen)
            If iClose < 0 Then Continue For
            Dim sInner = s.Substring(iOpen, iClose - iOpen)
            Dim sExpr, sType As String
            If m.Groups(1).Value.ToUpperInvariant() = "CAST" Then
                Dim am = Regex.Match(sInner, "^(.*)\bAS\s+(\w+)\s*(?:\(\s*(\w+)[^)]*\))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If Not am.Success Then Continue For
                sExpr = am.Groups(1).Value
                sType = am.Groups(2).Value & " " & am.Groups(3).Value
            Else
                Dim parts = SplitTop(sInner)
                If parts.Count < 2 Then Continue For
                ' A third style argument is dropped. For example, CONVERT(VARCHAR, d, 103) yields
                ' the stored text form of d here, where SQL Server yields dd/mm/yyyy.
                sExpr = parts(1)
                Dim tm = Regex.Match(parts(0), "^\s*(\w+)\s*(?:\(\s*(\w+)[^)]*\))?\s*$")
                If Not tm.Success Then Continue For
                sType = tm.Groups(1).Value & " " & tm.Groups(2).Value
            End If
            s = s.Substring(0, m.Index) & CastTo(sExpr, sType.Trim().ToUpperInvariant()) & s.Substring(iClose + 1)
        Next
        Return s
    End Function

    Private Function CastTo(sExpr As String, sType As String) As String
        Dim words = sType.Split(" "c)
        Select Case words(0)
            Case "NVARCHAR", "VARCHAR", "NCHAR", "CHAR"
                If words.Length > 1 AndAlso IsNumeric(words(1)) Then Return "substr(CAST(" & sExpr & " AS TEXT), 1, " & words(1) & ")"
                ' Without a length, the text is not cut. In SQL Server, CAST or CONVERT to a
                ' character type without a length defaults to 30 characters.
                Return "CAST(" & sExpr & " AS TEXT)"
            Case "NTEXT", "TEXT" : Return "CAST(" & sExpr & " AS TEXT)"
            Case "INT", "INTEGER", "BIGINT", "SMALLINT", "TINYINT", "BIT" : Return "CAST(" & sExpr & " AS INTEGER)"
            Case "FLOAT", "REAL" : Return "CAST(" & sExpr & " AS REAL)"
            Case "DECIMAL", "NUMERIC", "MONEY" : Return "CAST(" & sExpr & " AS NUMERIC)"
            Case "VARBINARY", "BINARY", "IMAGE" : Return "CAST(" & sExpr & " AS BLOB)"
            Case Else : Return "(" & sExpr & ")"
        End Select
    End Function

    ' Column definitions: text and GUID columns compare without case as in SQL Server, (MAX) becomes (-1),
    ' INT IDENTITY ... PRIMARY KEY becomes SQLite's INTEGER PRIMARY KEY; CLUSTERED and ON [PRIMARY] go.
    Private Function RewriteCreateTable(s As String) As String
        Dim iOpen = s.IndexOf("("c)
        Dim iClose = If(iOpen < 0, -1, FindClose(s, iOpen + 1))
        If iClose < 0 Then Return s
        Dim defs As New List(Of String)
        For Each sDef In SplitTop(s.Substring(iOpen + 1, iClose - iOpen - 1))
            sDef = Regex.Replace(sDef, "\b(NON)?CLUSTERED\b|\bROWGUIDCOL\b|\bCOLLATE\s+\w+", "", RegexOptions.IgnoreCase)
            Dim m = rxColumn.Match(sDef)
            If m.Success AndAlso Not Regex.IsMatch(sDef, "^\s*(CONSTRAINT|PRIMARY|UNIQUE|FOREIGN|CHECK)\b", RegexOptions.IgnoreCase) Then
                Dim sType = m.Groups(2).Value.ToUpperInvariant()
                Dim sArgs = m.Groups(3).Value
                If sArgs.ToUpperInvariant() = "MAX" Then sArgs = "-1"
                If m.Groups(4).Success Then sArgs &= "," & m.Groups(4).Value
                Dim sRest = m.Groups(5).Value
                Dim rxIdentity As New Regex("\bIDENTITY\s*(\(\s*\d+\s*,\s*\d+\s*\))?", RegexOptions.IgnoreCase)
                If rxIdentity.IsMatch(sRest) Then
                    ' The seed and step are dropped. An INT IDENTITY PRIMARY KEY column becomes an
                    ' INTEGER PRIMARY KEY that follows SQLite's rowid numbering, so
                    ' IDENTITY(100,5) starts at 1 in an empty table rather than at 100.
                    sRest = rxIdentity.Replace(sRest, "")
                    If sType.EndsWith("INT") Then sType = "INTEGER"
                End If
                ' SQLite's NOCASE folds only the ASCII letters A to Z. SQL Server's
                ' case-insensitive collations also match accented and other non-ASCII letters
                ' regardless of case.
                sDef = m.Groups(1).Value & sType & If(sArgs.Length > 0, "(" & sArgs & ")", "") &
                    If(Array.IndexOf(NocaseTypes, sType) >= 0, " COLLATE NOCASE", "") & sRest
            End If
            defs.Add(sDef)
        Next
        Return s.Substring(0, iOpen + 1) & String.Join(",", defs) & ")"
    End Function
End Module

' NEWID() of T-SQL, for DEFAULT (NEWID()): a new GUID in the stored form.
<SqliteFunction(Name:="NEWID", Arguments:=0, FuncType:=FunctionType.Scalar)>
Friend Class NewIdFunction
    Inherits SqliteFunction

    Public Overrides Function Invoke(args As Object()) As Object
        ' The GUID is returned as upper-case text, where SQL Server's NEWID() returns a
        ' uniqueidentifier value.
        Return Guid.NewGuid().ToString("D").ToUpperInvariant()
    End Function
End Class

' CHARINDEX(find, text) of T-SQL: 1-based position, 0 when absent, case-insensitive as SQL Server's collation.
<SqliteFunction(Name:="CHARINDEX", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend Class CharIndexFunction
    Inherits SqliteFunction

    ''' <summary>
    ''' The function is registered with two arguments only, so a call that passes SQL Server's
    ''' optional third start-position argument finds no matching function here.
    ''' </summary>
    Public Overrides Function Invoke(args As Object()) As Object
        If args(0) Is DBNull.Value OrElse args(1) Is DBNull.Value Then Return DBNull.Value
        Return CLng(Convert.ToString(args(1), CultureInfo.InvariantCulture).IndexOf(Convert.ToString(args(0), CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase) + 1)
    End Function
End Class
