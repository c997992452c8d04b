' Stand-in for SQL Server: runs the site's T-SQL on one SQLite database (Microsoft.Data.Sqlite), rewriting
' only the T-SQL forms the site uses, and writes the answers as TDS tokens (results, counts, errors).
Module Engine
    Public Db As SqliteConnection
    Private ReadOnly Gate As New Object

    Sub Open(sqlPath As String)
        ' The database lives in memory and is rebuilt from the script at each start, so nothing
        ' written survives the process, unlike SQL Server.
        Db = New SqliteConnection("Data Source=:memory:")
        Db.Open()
        ' GETDATE gives text to the second here, while SQL Server returns a datetime with
        ' fractions of a second.
        Db.CreateFunction(Of String)("getdate", Function() Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), False)
        Db.CreateFunction(Of String, String, Byte())("encryptbypassphrase", AddressOf Encrypt, False)
        Db.CreateFunction(Of String, Byte(), String)("decryptbypassphrase", AddressOf Decrypt, False)
        Using c As New SqliteCommand(File.ReadAllText(sqlPath), Db)
            c.ExecuteNonQuery()
        End Using
    End Sub

    ' EncryptByPassPhrase: AES-GCM with a key from PBKDF2(passphrase); salt, nonce and tag travel with the cipher text.
    Function Encrypt(phrase As String, text As String) As Byte()
        If phrase Is Nothing OrElse text Is Nothing Then Return Nothing
        Dim plain = Encoding.UTF8.GetBytes(text), salt = RandomNumberGenerator.GetBytes(16), nonce = RandomNumberGenerator.GetBytes(12)
        Dim tag(15) As Byte, cipher(plain.Length - 1) As Byte
        Using g As New AesGcm(Key(phrase, salt), 16)
            g.Encrypt(nonce, plain, cipher, tag)
        End Using
        ' This layout is not SQL Server's EncryptByPassPhrase format, so blobs made by one cannot
        ' be decrypted by the other.
        Return salt.Concat(nonce).Concat(tag).Concat(cipher).ToArray()
    End Function

    ' DecryptByPassPhrase: the plain text, or NULL for a wrong passphrase or data that is not ours.
    Function Decrypt(phrase As String, data As Byte()) As String
        If phrase Is Nothing OrElse data Is Nothing OrElse data.Length < 44 Then Return Nothing
        Try
            Dim plain(data.Length - 45) As Byte
            Using g As New AesGcm(Key(phrase, data.Take(16).ToArray()), 16)
                g.Decrypt(data.Skip(16).Take(12).ToArray(), data.Skip(44).ToArray(), data.Skip(28).Take(16).ToArray(), plain)
            End Using
            Return Encoding.UTF8.GetString(plain)
        Catch ex As CryptographicException
            Return Nothing
        End Try
    End Function

    Function Key(phrase As String, salt As Byte()) As Byte()
        Return Rfc2898DeriveBytes.Pbkdf2(Encoding.UTF8.GetBytes(phrase), salt, 10000, HashAlgorithmName.SHA256, 32)
    End Function

    ' Runs a batch (or the @stmt of sp_executesql) and writes its results; a failing statement answers an ERROR token.
    Sub Run(text As String, prms As Dictionary(Of String, Object), sess As Session, o As TdsWriter, rpc As Boolean)
        Dim x As New Batch With {.Sess = sess, .O = o, .Rpc = rpc}
        If prms IsNot Nothing Then
            For Each kv In prms : x.P("@" & kv.Key.TrimStart("@"c).ToLowerInvariant()) = kv.Value : Next
        End If
        ' One lock serializes every batch of every connection on the single SQLite connection,
        ' while SQL Server runs sessions at the same time.
        SyncLock Gate
            Try
                x.Block(x.Mask(text))
                If x.Pend Is Nothing AndAlso Not rpc Then x.Pend = {0, 0, 0}
                x.Flush(rpc)
                If rpc Then o.W.Write(CByte(&H79)) : o.W.Write(0) : o.Done(&HFE, 0, 0, 0)
            Catch ex As Exception
                Console.Error.WriteLine("SQL Server stand-in: " & ex.Message & " | " & text)
                x.Flush(True)
                o.Err(ex.Message)
                o.Done(If(rpc, &HFE, &HFD), 2, 0, 0)
            End Try
        End SyncLock
    End Sub
End Module

Class Batch
    Public Sess As Session, O As TdsWriter, Rpc As Boolean
    Public P As New Dictionary(Of String, Object)
    Private ReadOnly Lits As New List(Of String)
    Public Pend As Long() ' DONE of the last statement: status, command, count
    Const I As RegexOptions = RegexOptions.IgnoreCase

    ' Writes the last statement's DONE (DONEINPROC in an RPC), with DONE_MORE when more follows.
    Sub Flush(more As Boolean)
        If Pend Is Nothing Then Return
        O.Done(If(Rpc, &HFF, &HFD), Pend(0) Or If(more, 1, 0), Pend(1), Pend(2))
        Pend = Nothing
    End Sub

    ' Hides string literals (restored by Unmask), turns [names] into names, drops N before literals and -- comments.
    Function Mask(t As String) As String
        Dim sb As New StringBuilder, k = 0
        Do While k < t.Length
            Dim ch = t(k)
            If ch = "'"c Then
                Dim j = k
                Do
                    j = t.IndexOf("'"c, j + 1)
                    If j < 0 Then Throw New Exception("Unclosed quotation mark")
                    If j + 1 < t.Length AndAlso t(j + 1) = "'"c Then j += 1 Else Exit Do
                Loop
                If sb.Length > 0 AndAlso Char.ToUpper(sb(sb.Length - 1)) = "N"c AndAlso (sb.Length = 1 OrElse Not IsWord(sb(sb.Length - 2))) Then sb.Length -= 1
                sb.Append(ChrW(&HE000)).Append(Lits.Count).Append(ChrW(&HE001))
                Lits.Add(t.Substring(k, j - k + 1))
                k = j + 1
            ElseIf ch = "["c AndAlso t.IndexOf("]"c, k) > k Then
                Dim name = t.Substring(k + 1, t.IndexOf("]"c, k) - k - 1)
                sb.Append(If(Regex.IsMatch(name, "^\w+$"), name, """" & name & """"))
                k += name.Length + 2
            ElseIf ch = "-"c AndAlso k + 1 < t.Length AndAlso t(k + 1) = "-"c Then
                k = t.IndexOf(vbLf, k) : If k < 0 Then k = t.Length
            Else
                sb.Append(ch) : k += 1
            End If
        Loop
        Return sb.ToString()
    End Function

    Function Unmask(s As String) As String
        Return Regex.Replace(s, "\uE000(\d+)\uE001", Function(m) Lits(CInt(m.Groups(1).Value)))
    End Function

    Shared Function IsWord(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c
    End Function

    Shared Function StartsWord(t As String, w As String) As Boolean
        Return t.StartsWith(w, StringComparison.OrdinalIgnoreCase) AndAlso (t.Length = w.Length OrElse Not IsWord(t(w.Length)))
    End Function

    ' Statements separated by ';', and IF (condition) BEGIN ... END ELSE ... with the condition run as a scalar SELECT.
    Sub Block(t As String)
        Do
            t = t.TrimStart(" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, ";"c)
            If t = "" Then Return
            If StartsWord(t, "IF") Then
                Dim a = t.IndexOf("("c)
                ' SQL Server also takes IF without parentheses around the condition, but here that
                ' throws.
                If a < 0 OrElse t.Substring(2, a - 2).Trim() <> "" Then Throw New NotSupportedException("The stand-in needs IF (condition)")
                Dim b = CloseParen(t, a)
                Dim cond = t.Substring(a, b - a + 1), rest = t.Substring(b + 1)
                Dim thenPart = Branch(rest), elsePart = ""
                rest = rest.TrimStart()
                If StartsWord(rest, "ELSE") Then rest = rest.Substring(4) : elsePart = Branch(rest)
                Dim v = Scalar("SELECT CASE WHEN " & cond & " THEN 1 ELSE 0 END")
                Block(If(Convert.ToInt64(v) = 1, thenPart, elsePart))
                t = rest
            Else
                Dim e = Scan(t, 0, False, False)
                Statement(t.Substring(0, e))
                t = t.Substring(e)
            End If
        Loop
    End Sub

    ' Takes BEGIN ... END or one statement off the front of rest.
    Function Branch(ByRef rest As String) As String
        Dim t = rest.TrimStart()
        If StartsWord(t, "BEGIN") Then
            Dim e = Scan(t, 5, False, True)
            rest = t.Substring(e + 3)
            Return t.Substring(5, e - 5)
        End If
        Dim f = Scan(t, 0, True, False)
        rest = t.Substring(f)
        Return t.Substring(0, f)
    End Function

    ' Index of the first ';' (or ELSE, or the END closing a BEGIN) outside parentheses and CASE/BEGIN ... END.
    Function Scan(t As String, k As Integer, stopElse As Boolean, findEnd As Boolean) As Integer
        Dim par = 0, blk = 0
        Do While k < t.Length
            Dim ch = t(k)
            If ch = "("c Then
                par += 1
            ElseIf ch = ")"c Then
                par -= 1
            ElseIf ch = ";"c AndAlso par = 0 AndAlso blk = 0 AndAlso Not findEnd Then
                Return k
            ElseIf Char.IsLetter(ch) AndAlso (k = 0 OrElse Not IsWord(t(k - 1))) Then
                Dim j = k
                Do While j < t.Length AndAlso IsWord(t(j)) : j += 1 : Loop
                Dim w = t.Substring(k, j - k).ToUpperInvariant()
                If par = 0 Then
                    If w = "BEGIN" OrElse w = "CASE" Then
                        blk += 1
                    ElseIf w = "END" Then
                        If blk = 0 AndAlso findEnd Then Return k
                        blk -= 1
                    ElseIf w = "ELSE" AndAlso blk = 0 AndAlso stopElse Then
                        Return k
                    End If
                End If
                k = j - 1
            End If
            k += 1
        Loop
        If findEnd Then Throw New NotSupportedException("BEGIN without END")
        Return t.Length
    End Function

    Shared Function CloseParen(t As String, open As Integer) As Integer
        Dim d = 0
        For k = open To t.Length - 1
            If t(k) = "("c Then d += 1
            If t(k) = ")"c Then d -= 1 : If d = 0 Then Return k
        Next
        Throw New Exception("Unclosed parenthesis")
    End Function

    ' Parts of s split at commas outside parentheses.
    Shared Function SplitTop(s As String) As List(Of String)
        Dim r As New List(Of String), d = 0, st = 0
        For k = 0 To s.Length - 1
            If s(k) = "("c Then d += 1
            If s(k) = ")"c Then d -= 1
            If s(k) = ","c AndAlso d = 0 Then r.Add(s.Substring(st, k - st)) : st = k + 1
        Next
        r.Add(s.Substring(st))
        Return r
    End Function

    Shared Function TopMatches(s As String, pattern As String) As List(Of Match)
        Dim depth(s.Length) As Integer, d = 0
        For k = 0 To s.Length - 1
            If s(k) = ")"c Then d -= 1
            depth(k) = d
            If s(k) = "("c Then d += 1
        Next
        Return Regex.Matches(s, pattern, I).Where(Function(m) depth(m.Index) = 0).ToList()
    End Function

    Function Cmd(sql As String) As SqliteCommand
        Dim c As New SqliteCommand(Unmask(sql), Db)
        For Each kv In P : c.Parameters.AddWithValue(kv.Key, kv.Value) : Next
        Return c
    End Function

    Function Scalar(sql As String) As Object
        Using c = Cmd(Rewrite(sql))
            Return c.ExecuteScalar()
        End Using
    End Function

    Sub Statement(st As String)
        Dim s = Rewrite(st.Trim())
        If s = "" Then Return
        Flush(True)
        Dim kw = Regex.Match(s, "^\w+").Value.ToUpperInvariant()
        Dim tr = Regex.Match(s, "^TRUNCATE\s+TABLE\s+(\w+)\s*$", I)
        If tr.Success Then
            Scalar("DELETE FROM " & tr.Groups(1).Value)
            Scalar("DELETE FROM sqlite_sequence WHERE name = '" & tr.Groups(1).Value & "' COLLATE NOCASE")
            Pend = {0, 0, 0} : Return
        End If
        ' Every SET statement is skipped without running, so SET NOCOUNT ON and variable
        ' assignments have no effect, unlike SQL Server.
        If kw = "SET" Then Pend = {0, 0, 0} : Return
        Dim n As Long = -1
        Using c = Cmd(s), r = c.ExecuteReader()
            If r.FieldCount > 0 Then Pend = {&H10, &HC1, Rowset(r)} : Return
            n = r.RecordsAffected
        End Using
        Dim k = Array.IndexOf({"INSERT", "DELETE", "UPDATE"}, kw)
        Pend = If(k < 0, {0L, 0, 0}, {&H10L, &HC3 + k, Math.Max(n, 0)})
        ' Any INSERT that adds rows sets the session's identity to SQLite's last rowid, even for a
        ' table without an identity column, where SQL Server's @@IDENTITY would be NULL.
        If k = 0 AndAlso n > 0 Then Sess.LastId = Scalar("SELECT last_insert_rowid()")
    End Sub

    ' The T-SQL forms the site uses, as SQLite takes them (on masked text).
    Function Rewrite(s As String) As String
        ' @@IDENTITY and SCOPE_IDENTITY() give the same value here, while SQL Server tells them
        ' apart when a trigger inserts rows.
        s = Regex.Replace(s, "@@IDENTITY\b|\bSCOPE_IDENTITY\s*\(\s*\)", If(IsDBNull(Sess.LastId), "NULL", CStr(Sess.LastId)), I)
        s = Regex.Replace(s, "\b(Cyravan|Infocaja)\s*\.\s*(dbo\s*)?\.|\bdbo\s*\.", "", I)
        s = Regex.Replace(s, "^INSERT\s+(?!INTO\b)", "INSERT INTO ", I)
        s = Regex.Replace(s, "^ALTER\s+TABLE\s+(\w+)\s+ADD\s+(?!COLUMN\b)", "ALTER TABLE $1 ADD COLUMN ", I)
        s = Regex.Replace(s, "\(\s*max\s*\)", "(2147483647)", I)
        s = Regex.Replace(s, "^(UPDATE\s.+?)\s+OUTPUT\s+inserted\.(\w+)\s+(WHERE\s.+)$", "$1 $3 RETURNING $2", I Or RegexOptions.Singleline)
        If Regex.IsMatch(s, "^CREATE\s+TABLE\b", I) Then
            Dim ident = Regex.IsMatch(s, "\bIDENTITY\s*\(", I)
            s = Regex.Replace(s, "\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "integer PRIMARY KEY AUTOINCREMENT", I)
            s = Regex.Replace(s, "\b(NON)?CLUSTERED\b|\bON\s+PRIMARY\b", "", I)
            If ident Then s = Regex.Replace(s, "\bPRIMARY\s+KEY\s*\(", "UNIQUE (", I) ' the key with the identity stays unique
        End If
        ' CONVERT(type, x) -> CAST(x AS type)
        Dim rx As New Regex("\bCONVERT\s*\(", I), m = rx.Match(s)
        Do While m.Success
            Dim b = CloseParen(s, m.Index + m.Length - 1), parts = SplitTop(s.Substring(m.Index + m.Length, b - m.Index - m.Length))
            If parts.Count = 2 Then s = s.Substring(0, m.Index) & "CAST(" & parts(1) & " AS " & parts(0) & ")" & s.Substring(b + 1)
            m = rx.Match(s, m.Index + 1)
        Loop
        ' SUBSTRING(...) compared with a number compares as numbers, as in T-SQL
        rx = New Regex("\bSUBSTRING\s*\(", I) : m = rx.Match(s)
        Do While m.Success
            Dim b = CloseParen(s, m.Index + m.Length - 1)
            If Regex.IsMatch(s.Substring(b + 1), "^\s*(=|<>|!=|<=|>=|<|>)\s*-?\d") Then
                s = s.Substring(0, m.Index) & "CAST(" & s.Substring(m.Index, b + 1 - m.Index) & " AS INTEGER)" & s.Substring(b + 1)
            End If
            m = rx.Match(s, m.Index + 6)
        Loop
        s = QualifyOrderBy(s)
        Return Regex.Replace(s, "(?<![@\w])@\w+", Function(x) x.Value.ToLowerInvariant())
    End Function

    ' ORDER BY a bare name that the select list gives as one X.name: order by X.name (SQLite calls it ambiguous).
    Shared Function QualifyOrderBy(s As String) As String
        If Not Regex.IsMatch(s, "^SELECT\b", I) Then Return s
        Dim ob = TopMatches(s, "\bORDER\s+BY\b"), fr = TopMatches(s, "\bFROM\b")
        If ob.Count = 0 OrElse fr.Count = 0 Then Return s
        Dim sel = Regex.Match(s, "^SELECT\s+(DISTINCT\s+|ALL\s+)?", I)
        Dim map As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each item In SplitTop(s.Substring(sel.Length, Math.Max(0, fr(0).Index - sel.Length)))
            Dim q = Regex.Match(item.Trim(), "^(\w+)\s*\.\s*(\w+)$")
            If q.Success Then map(q.Groups(2).Value) = If(map.ContainsKey(q.Groups(2).Value), "", q.Groups(1).Value & "." & q.Groups(2).Value)
        Next
        Dim ord = ob.Last(), terms = SplitTop(s.Substring(ord.Index + ord.Length))
        For k = 0 To terms.Count - 1
            Dim q = Regex.Match(terms(k), "^(\s*)(\w+)(\s+(ASC|DESC))?\s*$", I)
            If q.Success AndAlso map.ContainsKey(q.Groups(2).Value) AndAlso map(q.Groups(2).Value) <> "" Then
                terms(k) = q.Groups(1).Value & map(q.Groups(2).Value) & q.Groups(3).Value
            End If
        Next
        Return s.Substring(0, ord.Index + ord.Length) & String.Join(",", terms)
    End Function

    ' Sends one result set; column types follow the declared SQL Server types, else the values.
    Function Rowset(r As SqliteDataReader) As Long
        Dim n = r.FieldCount, names(n - 1) As String, kinds(n - 1) As String, plp(n - 1) As Boolean, decl(n - 1) As String
        For k = 0 To n - 1
            names(k) = r.GetName(k)
            Try
                decl(k) = r.GetDataTypeName(k)
            Catch ex As Exception
                decl(k) = ""
            End Try
        Next
        Dim rows As New List(Of Object())
        Do While r.Read()
            Dim v(n - 1) As Object
            r.GetValues(v)
            rows.Add(v)
        Loop
        For k = 0 To n - 1
            kinds(k) = Kind(decl(k), rows, k)
            Dim lim = If(kinds(k) = "str", 4000, 8000), c = k
            plp(k) = (kinds(k) = "str" OrElse kinds(k) = "bin") AndAlso rows.Any(Function(v) (TypeOf v(c) Is String OrElse TypeOf v(c) Is Byte()) AndAlso v(c).Length > lim)
        Next
        Dim t As New TdsWriter ' whole, or not at all if a value does not convert
        t.ColMeta(names, kinds, plp)
        For Each v In rows
            t.W.Write(CByte(&HD1))
            For k = 0 To n - 1 : t.Value(kinds(k), plp(k), v(k)) : Next
        Next
        t.M.WriteTo(O.M)
        Return rows.Count
    End Function

    Shared Function Kind(decl As String, rows As List(Of Object()), k As Integer) As String
        ' GetDataTypeName answers the declared type, or INTEGER/REAL/TEXT/BLOB after the value when there is none.
        If decl <> "" AndAlso Array.IndexOf({"INTEGER", "REAL", "TEXT", "BLOB"}, decl) < 0 Then
            Select Case decl.ToLowerInvariant()
                Case "bit" : Return "bit"
                Case "int", "integer" : Return "i4"
                Case "smallint" : Return "i2"
                Case "tinyint" : Return "i1"
                Case "bigint" : Return "i8"
                ' decimal and numeric go out as money, rounded to four places, while SQL Server
                ' sends DECIMAL with the declared precision and scale.
                Case "money", "smallmoney", "decimal", "numeric" : Return "money"
                ' real goes out as an 8-byte float, so a reader gets Double where SQL Server's
                ' real gives Single.
                Case "float", "real", "double" : Return "flt"
                ' date and datetime2 go out as datetime with time rounded to 1/300 second, while
                ' SQL Server keeps their own types and precision.
                Case "datetime", "smalldatetime", "date", "datetime2" : Return "dt"
                Case "varbinary", "binary", "image", "blob" : Return "bin"
                Case Else : Return "str"
            End Select
        End If
        Dim r = ""
        For Each row In rows
            Dim v = row(k), t As String
            If IsDBNull(v) Then Continue For
            If TypeOf v Is Long Then
                t = If(v >= Integer.MinValue AndAlso v <= Integer.MaxValue, "i4", "i8")
            ElseIf TypeOf v Is Double Then
                t = "flt"
            ElseIf TypeOf v Is Byte() Then
                t = "bin"
            Else
                t = If(Regex.IsMatch(v.ToString(), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$"), "dt", "str")
            End If
            If r = "" OrElse r = t Then
                r = t
            ElseIf "i4 i8 flt".Contains(r) AndAlso "i4 i8 flt".Contains(t) Then
                r = If(r = "flt" OrElse t = "flt", "flt", "i8")
            Else
                r = "str"
            End If
        Next
        Return If(r = "", "i4", r)
    End Function
End Class
