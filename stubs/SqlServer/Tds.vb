' Stand-in for SQL Server: listens on 127.0.0.1 and speaks the part of TDS 7.4 (MS-TDS) that
' System.Data.SqlClient uses: PRELOGIN (no encryption), LOGIN7, SQL batches, sp_executesql RPCs
' and attention. The statements run on SQLite (Engine.vb), a new database from Cyravan.sql at each start.
' Start: dotnet SqlServer.dll <port> [path of Cyravan.sql]
Module Program
    Public Ansi As Encoding

    Sub Main(args As String())
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Ansi = Encoding.GetEncoding(1252)
        Dim port = If(args.Length > 0, Integer.Parse(args(0)), 14330)
        Try
            Engine.Open(If(args.Length > 1, args(1), FindSql()))
        Catch ex As Exception
            Console.Error.WriteLine("SQL Server stand-in: cannot build the database: " & ex.Message)
            Environment.Exit(1)
        End Try
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in ready on 127.0.0.1:" & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim sess As New Session(client)
            Dim t As New Thread(AddressOf sess.Serve) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    ' Cyravan.sql of the project folder (found upwards from the dll), else the copy next to the dll.
    Function FindSql() As String
        Dim d = New DirectoryInfo(AppContext.BaseDirectory)
        Do While d IsNot Nothing
            If File.Exists(Path.Combine(d.FullName, "SqlServer.vbproj")) Then Return Path.Combine(d.FullName, "Cyravan.sql")
            d = d.Parent
        Loop
        Return Path.Combine(AppContext.BaseDirectory, "Cyravan.sql")
    End Function
End Module

Class Session
    Private ReadOnly Client As TcpClient
    Private ReadOnly S As NetworkStream
    Public LastId As Object = DBNull.Value ' @@identity of this connection

    Sub New(c As TcpClient)
        Client = c
        S = c.GetStream()
    End Sub

    Sub Serve()
        Try
            Do
                Dim type As Byte
                Dim m = ReadMessage(type)
                If m Is Nothing Then Exit Do
                Dim o As New TdsWriter
                Select Case type
                    Case &H12 : Prelogin(o)
                    Case &H10 : Login(o)
                    Case 1 : Engine.Run(Encoding.Unicode.GetString(m, Skip(m), m.Length - Skip(m)), Nothing, Me, o, False)
                    Case 3 : Rpc(m, o)
                    Case 6 : o.Done(&HFD, &H20, 0, 0)
                    Case Else : o.Err("TDS packet type " & type & " is not supported by the stand-in") : o.Done(&HFD, 2, 0, 0)
                End Select
                Send(o.M.ToArray())
            Loop
        Catch ex As Exception
            If Not TypeOf ex Is IOException Then Console.Error.WriteLine("SQL Server stand-in: " & ex.ToString())
        Finally
            Client.Close()
        End Try
    End Sub

    Function ReadMessage(ByRef type As Byte) As Byte()
        Dim ms As New MemoryStream, h(7) As Byte
        Do
            If Not Fill(h) Then Return Nothing
            type = h(0)
            Dim body(h(2) * 256 + h(3) - 9) As Byte
            If Not Fill(body) Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Function Fill(b As Byte()) As Boolean
        Dim n = 0
        Do While n < b.Length
            Dim r = S.Read(b, n, b.Length - n)
            If r <= 0 Then Return False
            n += r
        Loop
        Return True
    End Function

    Sub Send(b As Byte())
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(4088, b.Length - pos)
            Dim p(n + 7) As Byte
            p(0) = 4 : p(1) = If(pos + n >= b.Length, 1, 0) : p(2) = (n + 8) >> 8 : p(3) = (n + 8) And 255 : p(6) = id And 255
            Array.Copy(b, pos, p, 8, n)
            S.Write(p, 0, p.Length)
            pos += n : id += 1
        Loop Until pos >= b.Length
    End Sub

    ' Length of ALL_HEADERS at the start of a batch or RPC.
    Shared Function Skip(m As Byte()) As Integer
        Dim n = If(m.Length >= 4, BitConverter.ToInt32(m, 0), 0)
        Return If(n >= 4 AndAlso n <= m.Length, n, 0)
    End Function

    Sub Prelogin(o As TdsWriter)
        ' VERSION, ENCRYPTION = 2 (not supported), INSTOPT, THREADID, MARS
        Dim data As Byte()() = {New Byte() {11, 0, 8, &H34, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 1}, New Byte() {0}}
        Dim off = data.Length * 5 + 1
        For k = 0 To data.Length - 1
            o.W.Write(CByte(k)) : o.W.Write(CByte(off >> 8)) : o.W.Write(CByte(off And 255))
            o.W.Write(CByte(0)) : o.W.Write(CByte(data(k).Length))
            off += data(k).Length
        Next
        o.W.Write(CByte(&HFF))
        For Each d In data : o.W.Write(d) : Next
    End Sub

    ''' <summary>
    ''' Every LOGIN7 is accepted without reading the user, password or requested database, and the
    ''' session is always put in Cyravan. SQL Server checks the login and honours the database asked
    ''' for.
    ''' </summary>
    Sub Login(o As TdsWriter)
        o.Env(1, o.BVar("Cyravan"), o.BVar("master"))
        o.Env(7, {5, 9, 4, &HD0, 0, &H34}, {0})
        Dim prog = o.BVar("Microsoft SQL Server")
        o.W.Write(CByte(&HAD)) : o.W.Write(CUShort(1 + 4 + prog.Length + 4))
        o.W.Write(New Byte() {1, &H74, 0, 0, 4}) : o.W.Write(prog) : o.W.Write(New Byte() {11, 0, 8, &H34})
        o.Env(4, o.BVar("4096"), o.BVar("4096"))
        o.Done(&HFD, 0, 0, 0)
    End Sub

    Sub Rpc(m As Byte(), o As TdsWriter)
        Dim p = Skip(m), name As String
        Dim nl = BitConverter.ToUInt16(m, p) : p += 2
        If nl = &HFFFF Then
            name = If(BitConverter.ToUInt16(m, p) = 10, "sp_executesql", "procedure " & BitConverter.ToUInt16(m, p)) : p += 2
        Else
            name = Encoding.Unicode.GetString(m, p, nl * 2) : p += nl * 2
        End If
        p += 2 ' option flags
        Dim names As New List(Of String), vals As New List(Of Object)
        Try
            Do While p < m.Length AndAlso m(p) <> &H80 AndAlso m(p) <> &HFF
                names.Add(Encoding.Unicode.GetString(m, p + 1, m(p) * 2)) : p += 2 + m(p) * 2
                vals.Add(ReadValue(m, p))
            Loop
            ' Only sp_executesql runs. Any other procedure, including one called by name as a
            ' stored procedure, answers an error, where SQL Server would run it.
            If Not name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse vals.Count = 0 Then
                Throw New NotSupportedException("The stand-in runs only sp_executesql, not " & name)
            End If
        Catch ex As Exception
            o.Err(ex.Message) : o.Done(&HFE, 2, 0, 0) : Return
        End Try
        Dim prms As New Dictionary(Of String, Object)
        ' The first two values, @stmt and the @params declarations, are not bound. Declared types
        ' are never applied, so each value keeps the type the client sent, where SQL Server
        ' converts it to the declared type.
        For k = 2 To vals.Count - 1 : prms(names(k)) = vals(k) : Next
        Engine.Run(CStr(vals(0)), prms, Me, o, True)
    End Sub

    ' One parameter value (TYPE_INFO + data), made ready for SQLite: datetime as text, bit 0/1, decimal as integer or double.
    Function ReadValue(m As Byte(), ByRef p As Integer) As Object
        Dim t = m(p) : p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F ' INTN BITN FLTN MONEYN DATETIMN
                Dim l = m(p + 1) : p += 2 + l
                If l = 0 Then Return DBNull.Value
                Dim q = p - l
                Select Case t
                    Case &H26 : Return If(l = 1, CLng(m(q)), If(l = 2, BitConverter.ToInt16(m, q), If(l = 4, BitConverter.ToInt32(m, q), BitConverter.ToInt64(m, q))))
                    Case &H68 : Return If(m(q) <> 0, 1L, 0L)
                    Case &H6D : Return If(l = 4, CDbl(BitConverter.ToSingle(m, q)), BitConverter.ToDouble(m, q))
                    Case &H6E : Return Num(If(l = 4, BitConverter.ToInt32(m, q), (CLng(BitConverter.ToInt32(m, q)) << 32) Or BitConverter.ToUInt32(m, q + 4)) / 10000D)
                    Case Else
                        Dim d = If(l = 4, New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(m, q)).AddMinutes(BitConverter.ToUInt16(m, q + 2)),
                            New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(m, q)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(m, q + 4) * 10 / 3.0)))
                        ' Seconds are the finest unit kept, so milliseconds sent by the client are
                        ' dropped, while SQL Server keeps datetime to 1/300 second.
                        Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                End Select
            Case &H6A, &H6C ' DECIMALN NUMERICN
                Dim scale = m(p + 2), l = m(p + 3) : p += 4
                If l = 0 Then Return DBNull.Value
                Dim b(2) As Integer
                For k = 0 To Math.Min(3, (l - 1) \ 4) - 1 : b(k) = BitConverter.ToInt32(m, p + 1 + 4 * k) : Next
                Dim v As New Decimal(b(0), b(1), b(2), m(p) = 0, scale)
                p += l
                Return Num(v)
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR NCHAR VARCHAR CHAR VARBINARY BINARY
                Dim max = BitConverter.ToUInt16(m, p) : p += 2
                Dim enc As Encoding = If(t = &HE7 OrElse t = &HEF, Encoding.Unicode, If(t = &HA7 OrElse t = &HAF, Ansi, Nothing))
                If enc IsNot Nothing Then p += 5 ' collation
                Dim ms As New MemoryStream
                If max = &HFFFF Then ' PLP
                    Dim total = BitConverter.ToUInt64(m, p) : p += 8
                    If total = ULong.MaxValue Then Return DBNull.Value
                    Do
                        Dim n = BitConverter.ToInt32(m, p) : p += 4
                        If n = 0 Then Exit Do
                        ms.Write(m, p, n) : p += n
                    Loop
                Else
                    Dim n = BitConverter.ToUInt16(m, p) : p += 2
                    If n = &HFFFF Then Return DBNull.Value
                    ms.Write(m, p, n) : p += n
                End If
                Return If(enc Is Nothing, CObj(ms.ToArray()), enc.GetString(ms.ToArray()))
        End Select
        Throw New NotSupportedException("The stand-in does not read parameters of TDS type 0x" & t.ToString("X2"))
    End Function

    ''' <summary>
    ''' A decimal with a fraction becomes Double, losing digits past about 15 significant ones that
    ''' SQL Server would keep exact.
    ''' </summary>
    Shared Function Num(d As Decimal) As Object
        Return If(d = Decimal.Truncate(d) AndAlso Math.Abs(d) < 1.0E+18D, CObj(CLng(d)), CDbl(d))
    End Function
End Class

' Builds the tokens of one reply.
Class TdsWriter
    Public ReadOnly M As New MemoryStream
    Public ReadOnly W As New BinaryWriter(M)
    Public Shared ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34} ' SQL_Latin1_General_CP1_CI_AS (code page 1252)
    Shared ReadOnly KindNames As String() = {"i1", "i2", "i4", "i8", "bit", "money", "flt", "dt"}
    Shared ReadOnly TypeBytes As Byte() = {&H26, 1, &H26, 2, &H26, 4, &H26, 8, &H68, 1, &H6E, 8, &H6D, 8, &H6F, 8}

    Function BVar(s As String) As Byte()
        Dim b = Encoding.Unicode.GetBytes(s)
        Dim r(b.Length) As Byte
        r(0) = s.Length : b.CopyTo(r, 1)
        Return r
    End Function

    Sub Env(type As Byte, newV As Byte(), oldV As Byte())
        W.Write(CByte(&HE3)) : W.Write(CUShort(1 + newV.Length + oldV.Length)) : W.Write(type) : W.Write(newV) : W.Write(oldV)
    End Sub

    Sub Done(token As Byte, status As Integer, cmd As Integer, count As Long)
        W.Write(token) : W.Write(CUShort(status)) : W.Write(CUShort(cmd)) : W.Write(count)
    End Sub

    Sub Err(msg As String)
        If msg.Length > 2000 Then msg = msg.Substring(0, 2000)
        Dim srv = BVar("CYRAVAN")
        W.Write(CByte(&HAA)) : W.Write(CUShort(4 + 1 + 1 + 2 + msg.Length * 2 + srv.Length + 1 + 4))
        ' Every failure is reported as error 50000, class 16, whatever went wrong, so
        ' SqlException.Number is always 50000 here, while SQL Server sends the actual error
        ' number.
        W.Write(50000) : W.Write(CByte(1)) : W.Write(CByte(16))
        W.Write(CUShort(msg.Length)) : W.Write(Encoding.Unicode.GetBytes(msg)) : W.Write(srv) : W.Write(CByte(0)) : W.Write(1)
    End Sub

    ' Column kinds: i1 i2 i4 i8 bit money flt dt str bin; plp = the (max) form.
    Sub ColMeta(names As String(), kinds As String(), plp As Boolean())
        W.Write(CByte(&H81)) : W.Write(CUShort(names.Length))
        For i = 0 To names.Length - 1
            W.Write(0) : W.Write(CUShort(1)) ' user type, flags: nullable
            Select Case kinds(i)
                Case "str", "bin"
                    W.Write(CByte(If(kinds(i) = "str", &HE7, &HA5))) : W.Write(CUShort(If(plp(i), &HFFFF, 8000)))
                    If kinds(i) = "str" Then W.Write(Collation)
                Case Else
                    Dim k = Array.IndexOf(KindNames, kinds(i))
                    W.Write(TypeBytes(2 * k)) : W.Write(TypeBytes(2 * k + 1))
            End Select
            Dim n = names(i)
            W.Write(BVar(If(n.Length > 128, n.Substring(0, 128), n)))
        Next
    End Sub

    Sub Value(kind As String, plp As Boolean, v As Object)
        Dim inv = CultureInfo.InvariantCulture
        If kind = "str" OrElse kind = "bin" Then
            Dim b As Byte() = Nothing
            If Not IsDBNull(v) Then b = If(kind = "bin", If(TypeOf v Is Byte(), v, Encoding.UTF8.GetBytes(Convert.ToString(v, inv))), Encoding.Unicode.GetBytes(Convert.ToString(v, inv)))
            If plp Then
                If b Is Nothing Then W.Write(ULong.MaxValue) : Return
                W.Write(CULng(b.Length))
                If b.Length > 0 Then W.Write(b.Length) : W.Write(b)
                W.Write(0)
            ElseIf b Is Nothing Then
                W.Write(UShort.MaxValue)
            Else
                W.Write(CUShort(b.Length)) : W.Write(b)
            End If
            Return
        End If
        If IsDBNull(v) Then W.Write(CByte(0)) : Return
        Select Case kind
            Case "i1" : W.Write(CByte(1)) : W.Write(CByte(Convert.ToInt64(v, inv)))
            Case "i2" : W.Write(CByte(2)) : W.Write(CShort(Convert.ToInt64(v, inv)))
            Case "i4" : W.Write(CByte(4)) : W.Write(CInt(Convert.ToInt64(v, inv)))
            Case "i8" : W.Write(CByte(8)) : W.Write(Convert.ToInt64(v, inv))
            Case "bit" : W.Write(CByte(1)) : W.Write(CByte(If(Convert.ToDouble(v, inv) <> 0, 1, 0)))
            Case "flt" : W.Write(CByte(8)) : W.Write(Convert.ToDouble(v, inv))
            Case "money"
                Dim x = CLng(Math.Round(Convert.ToDecimal(v, inv) * 10000D))
                W.Write(CByte(8)) : W.Write(CInt(x >> 32)) : W.Write(CUInt(x And &HFFFFFFFFL))
            Case "dt"
                Dim d As Date = If(TypeOf v Is String, Date.Parse(CStr(v), inv), Convert.ToDateTime(v, inv))
                W.Write(CByte(8)) : W.Write(CInt((d.Date - New Date(1900, 1, 1)).TotalDays))
                W.Write(CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
        End Select
    End Sub
End Class
