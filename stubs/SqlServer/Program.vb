' Stand-in for Microsoft SQL Server, which cannot be had on this machine. It listens on 127.0.0.1
' and speaks the TDS protocol (7.4, no encryption, SQL login) as Mono's System.Data.SqlClient
' speaks it: login, SQL batches, RPC requests (stored procedures and sp_executesql), result sets,
' row counts and errors. The data lives in a SQLite file through Mono.Data.Sqlite (see Engine.vb).
'
' Usage: mono SqlServer.exe [--port 1433] [--db TensoTester.db] [--schema TensoTester.sql]
'                           [--database TensoTester]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Accepts each TCP connection on the loopback address and hands it to a Session on its own
''' background thread; every session shares one Engine. A Session joins TDS packets into messages
''' and answers prelogin, login, SQL batch and RPC requests with token streams built by TokenWriter.
''' TdsReader decodes the RPC parameters before they are passed to the Engine.
''' </summary>
Module Program

    Sub Main(ByVal args() As String)
        Dim port As Integer = 1433
        Dim dbFile As String = "TensoTester.db"
        Dim schemaFile As String = "TensoTester.sql"
        Dim database As String = "TensoTester"
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--db" : dbFile = args(i + 1)
                Case "--schema" : schemaFile = args(i + 1)
                Case "--database" : database = args(i + 1)
            End Select
        Next
        Dim engine As New Engine(dbFile, schemaFile)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & ", database " & database & " in " & dbFile)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim s As New Session(client, engine, database)
            Dim t As New Thread(AddressOf s.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

End Module

''' <summary>One client connection: reads TDS messages and answers them.</summary>
Public Class Session

    Private Const PACKET_SIZE As Integer = 4096
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly engine As Engine
    Private ReadOnly database As String
    Private ReadOnly state As New SessionState

    Private Shared ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly BaseDate As New Date(1900, 1, 1)

    Public Sub New(ByVal c As TcpClient, ByVal e As Engine, ByVal db As String)
        client = c
        stream = c.GetStream()
        engine = e
        database = db
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte
                Dim msg() As Byte = ReadMessage(type)
                If msg Is Nothing Then Exit Do
                Select Case type
                    Case &H12 : Send(&H4, Prelogin())
                    Case &H10 : Send(&H4, Login(msg))
                    Case &H1 : Send(&H4, Batch(msg))
                    Case &H3 : Send(&H4, Rpc(msg))
                    Case &H6
                        Dim w As New TokenWriter
                        w.Done(&HFD, &H20, 0, 0)
                        Send(&H4, w.ToArray)
                    ' A transaction manager request gets a bare DONE and nothing more, so no
                    ' transaction is begun, committed or rolled back, unlike SQL Server.
                    Case &HE
                        Dim w As New TokenWriter
                        w.Done(&HFD, 0, 0, 0)
                        Send(&H4, w.ToArray)
                End Select
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Finally
            client.Close()
        End Try
    End Sub

    Private Function ReadExactly(ByVal n As Integer) As Byte()
        Dim buf(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim r As Integer = stream.Read(buf, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return buf
    End Function

    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim all As New MemoryStream
        Do
            Dim header() As Byte = ReadExactly(8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            Dim length As Integer = header(2) * 256 + header(3)
            Dim body() As Byte = ReadExactly(length - 8)
            If body Is Nothing Then Return Nothing
            all.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Exit Do
        Loop
        Return all.ToArray
    End Function

    Private Sub Send(ByVal type As Byte, ByVal data() As Byte)
        Dim offset As Integer = 0
        Dim packetId As Byte = 1
        Do
            Dim n As Integer = Math.Min(PACKET_SIZE - 8, data.Length - offset)
            Dim last As Boolean = (offset + n >= data.Length)
            Dim packet(n + 7) As Byte
            packet(0) = type
            packet(1) = If(last, CByte(1), CByte(0))
            packet(2) = CByte((n + 8) \ 256)
            packet(3) = CByte((n + 8) Mod 256)
            packet(6) = packetId
            Array.Copy(data, offset, packet, 8, n)
            stream.Write(packet, 0, packet.Length)
            offset += n
            packetId = CByte((packetId + 1) Mod 256)
            If last Then Exit Do
        Loop
    End Sub

    Private Function Prelogin() As Byte()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS (off), terminator.
        Dim options() As Byte = {0, 1, 2, 3, 4}
        Dim values()() As Byte = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim ms As New MemoryStream
        Dim offset As Integer = options.Length * 5 + 1
        For i As Integer = 0 To options.Length - 1
            ms.WriteByte(options(i))
            ms.WriteByte(CByte(offset \ 256)) : ms.WriteByte(CByte(offset Mod 256))
            ms.WriteByte(0) : ms.WriteByte(CByte(values(i).Length))
            offset += values(i).Length
        Next
        ms.WriteByte(&HFF)
        For Each v As Byte() In values
            ms.Write(v, 0, v.Length)
        Next
        Return ms.ToArray
    End Function

    Private Function Login(ByVal msg() As Byte) As Byte()
        Dim dbOffset As Integer = BitConverter.ToUInt16(msg, 68)
        Dim dbLength As Integer = BitConverter.ToUInt16(msg, 70)
        Dim requested As String = Encoding.Unicode.GetString(msg, dbOffset, dbLength * 2)
        Dim w As New TokenWriter
        ' Only the requested database is checked: the login name and password in the message are
        ' never read, so any login succeeds, unlike SQL Server.
        If requested <> "" AndAlso String.Compare(requested, database, True) <> 0 Then
            w.ErrorToken(4060, 11, "Cannot open database """ & requested & """ requested by the login. The login failed.")
            w.Done(&HFD, 2, 0, 0)
            Return w.ToArray
        End If
        w.EnvChange(1, database, "master")
        w.EnvChangeBytes(7, Collation, New Byte() {})
        w.EnvChange(2, "us_english", "")
        w.EnvChange(4, PACKET_SIZE.ToString, PACKET_SIZE.ToString)
        ' LOGINACK: interface SQL, TDS 7.4, program name and version 15.0.2000.
        Dim ack As New TokenWriter
        ack.Byte1(1)
        ack.Raw(New Byte() {&H74, 0, 0, 4})
        ack.BVarChar("Microsoft SQL Server")
        ack.Raw(New Byte() {15, 0, 7, &HD0})
        Dim body() As Byte = ack.ToArray
        w.Byte1(&HAD)
        w.U16(body.Length)
        w.Raw(body)
        w.Done(&HFD, 0, 0, 0)
        Return w.ToArray
    End Function

    Private Shared Function SkipAllHeaders(ByVal msg() As Byte) As Integer
        Dim total As Integer = BitConverter.ToInt32(msg, 0)
        ' Without ALL_HEADERS the first four bytes are text or a name length, which never
        ' reads as a length this small.
        If total >= 4 AndAlso total <= msg.Length AndAlso total < 256 Then Return total
        Return 0
    End Function

    Private Function Batch(ByVal msg() As Byte) As Byte()
        Dim start As Integer = SkipAllHeaders(msg)
        Dim text As String = Encoding.Unicode.GetString(msg, start, msg.Length - start)
        Dim w As New TokenWriter
        Try
            Dim results As List(Of StatementResult) = engine.Execute(text, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), state)
            WriteResults(w, results, &HFD, True)
        Catch ex As SqlError
            w.ErrorToken(ex.Number, ex.Severity, ex.Message)
            w.Done(&HFD, 2, 0, 0)
        End Try
        Return w.ToArray
    End Function

    Private Sub WriteResults(ByVal w As TokenWriter, ByVal results As List(Of StatementResult), ByVal doneToken As Byte, ByVal final As Boolean)
        For i As Integer = 0 To results.Count - 1
            Dim r As StatementResult = results(i)
            Dim more As Boolean = Not final OrElse i < results.Count - 1
            If r.Columns IsNot Nothing Then
                WriteResultSet(w, r)
                w.Done(doneToken, If(more, 1, 0) Or &H10, &HC1, r.Rows.Count)
            Else
                w.Done(doneToken, If(more, 1, 0) Or If(state.NoCount, 0, &H10), 0, r.RowCount)
            End If
        Next
        If final And results.Count = 0 Then w.Done(doneToken, 0, 0, 0)
    End Sub

    Private Sub WriteResultSet(ByVal w As TokenWriter, ByVal r As StatementResult)
        w.Byte1(&H81)
        w.U16(r.Columns.Count)
        For Each c As ResultColumn In r.Columns
            w.Int4(0)
            ' A NOT NULL number or date goes as its fixed-length type, as SQL Server sends it.
            ' Updatability "unknown" (2), as SQL Server mostly sends it, is what Mono's SqlClient
            ' reads as writable.
            Dim flags As Integer = If(c.NotNull, 0, 1) Or If(c.IsIdentity, &H10, 0) Or (If(c.IsIdentity, 0, 2) << 2)
            w.U16(flags)
            Select Case c.Type
                ' Every integer type, bigint included, is described as a 4-byte int, where SQL
                ' Server sends bigint as an 8-byte type.
                Case ColumnType.Int : If c.NotNull Then w.Byte1(&H38) Else w.Byte1(&H26) : w.Byte1(4)
                Case ColumnType.Bit : If c.NotNull Then w.Byte1(&H32) Else w.Byte1(&H68) : w.Byte1(1)
                Case ColumnType.Float : If c.NotNull Then w.Byte1(&H3E) Else w.Byte1(&H6D) : w.Byte1(8)
                Case ColumnType.DateTime : If c.NotNull Then w.Byte1(&H3D) Else w.Byte1(&H6F) : w.Byte1(8)
                Case ColumnType.Binary : w.Byte1(&HA5) : w.U16(&HFFFF)
                ' Every text column is described as nvarchar(4000) whatever its declared length,
                ' where SQL Server describes the column's own length or nvarchar(max).
                Case Else : w.Byte1(&HE7) : w.U16(8000) : w.Raw(Collation)
            End Select
            w.BVarChar(c.Name)
        Next
        If r.BrowseTable Then
            Dim tables As New List(Of String)
            For Each c As ResultColumn In r.Columns
                If c.BaseTable IsNot Nothing AndAlso Not tables.Contains(c.BaseTable) Then tables.Add(c.BaseTable)
            Next
            Dim tn As New TokenWriter
            For Each t As String In tables
                tn.Byte1(1)
                tn.U16(t.Length)
                tn.Raw(Encoding.Unicode.GetBytes(t))
            Next
            w.Byte1(&HA4) : w.U16(tn.Length) : w.Raw(tn.ToArray)
            Dim ci As New TokenWriter
            For i As Integer = 0 To r.Columns.Count - 1
                Dim c As ResultColumn = r.Columns(i)
                ci.Byte1(CByte(i + 1))
                If c.BaseTable Is Nothing Then
                    ci.Byte1(0) : ci.Byte1(4)
                Else
                    ci.Byte1(CByte(tables.IndexOf(c.BaseTable) + 1))
                    ci.Byte1(If(c.IsKey, 8, 0))
                End If
            Next
            w.Byte1(&HA5) : w.U16(ci.Length) : w.Raw(ci.ToArray)
        End If
        For Each row As Object() In r.Rows
            w.Byte1(&HD1)
            For i As Integer = 0 To r.Columns.Count - 1
                WriteValue(w, r.Columns(i).Type, row(i), r.Columns(i).NotNull)
            Next
        Next
    End Sub

    Private Shared Sub WriteValue(ByVal w As TokenWriter, ByVal type As ColumnType, ByVal v As Object, ByVal fixed As Boolean)
        Dim isNull As Boolean = v Is Nothing OrElse IsDBNull(v)
        Select Case type
            Case ColumnType.Int
                If isNull Then w.Byte1(0) Else If Not fixed Then w.Byte1(4)
                If Not isNull Then w.Int4(Convert.ToInt32(v))
            Case ColumnType.Bit
                If isNull Then w.Byte1(0) Else If Not fixed Then w.Byte1(1)
                If Not isNull Then w.Byte1(If(Convert.ToBoolean(v), 1, 0))
            Case ColumnType.Float
                If isNull Then w.Byte1(0) Else If Not fixed Then w.Byte1(8)
                If Not isNull Then w.Raw(BitConverter.GetBytes(Convert.ToDouble(v)))
            Case ColumnType.DateTime
                If isNull Then
                    w.Byte1(0)
                Else
                    Dim d As Date = Convert.ToDateTime(v)
                    If Not fixed Then w.Byte1(8)
                    w.Int4(CInt((d.Date - BaseDate).TotalDays))
                    w.Int4(CInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
                End If
            Case ColumnType.Binary
                If isNull Then
                    w.Raw(BitConverter.GetBytes(ULong.MaxValue))
                Else
                    Dim b() As Byte = CType(v, Byte())
                    w.Raw(BitConverter.GetBytes(CULng(b.Length)))
                    If b.Length > 0 Then w.Int4(b.Length) : w.Raw(b)
                    w.Int4(0)
                End If
            Case Else
                If isNull Then
                    w.U16(&HFFFF)
                Else
                    Dim b() As Byte = Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                    w.U16(b.Length)
                    w.Raw(b)
                End If
        End Select
    End Sub

    Private Function Rpc(ByVal msg() As Byte) As Byte()
        Dim r As New TdsReader(msg, SkipAllHeaders(msg))
        Dim w As New TokenWriter
        Dim nameLength As Integer = r.U16()
        Dim procName As String
        If nameLength = &HFFFF Then
            Dim id As Integer = r.U16()
            ' Of the numbered system procedures only sp_executesql is recognized. Any other
            ' becomes "sp_" followed by its number, which RunProcedure does not find, so it fails
            ' with error 2812.
            procName = If(id = 10, "sp_executesql", "sp_" & id)
        Else
            procName = r.Unicode(nameLength)
        End If
        r.U16()
        Dim params As New List(Of KeyValuePair(Of String, Object))
        While r.Position < msg.Length
            Dim name As String = r.Unicode(r.Byte1())
            ' Each parameter's status flags are skipped, so an output parameter is read as an
            ' input one. Its value is never sent back, since no RETURNVALUE tokens are written,
            ' unlike SQL Server.
            r.Byte1()
            params.Add(New KeyValuePair(Of String, Object)(name, r.Value()))
        End While
        ' SET options made inside a procedure or sp_executesql last only until it ends, as on SQL
        ' Server; SqlClient relies on that after FillSchema.
        Dim saved As SessionState = CType(state.MemberwiseCloneState(), SessionState)
        Try
            Dim results As List(Of StatementResult)
            If String.Compare(procName, "sp_executesql", True) = 0 Then
                Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                ' The second parameter, the declaration list, is skipped, so the values are not
                ' converted to the declared types as SQL Server would convert them.
                For i As Integer = 2 To params.Count - 1
                    values(params(i).Key) = params(i).Value
                Next
                results = engine.Execute(CStr(params(0).Value), values, state)
            Else
                results = engine.RunProcedure(procName, params, state)
            End If
            WriteResults(w, results, &HFF, False)
            ' The return status is always 0 here and -6 after an error, whatever the procedure
            ' body returns.
            w.Byte1(&H79) : w.Int4(0)
            w.Done(&HFE, 0, 0, 0)
        Catch ex As SqlError
            w.ErrorToken(ex.Number, ex.Severity, ex.Message, ex.Procedure)
            w.Byte1(&H79) : w.Int4(-6)
            w.Done(&HFE, 2, 0, 0)
        End Try
        state.NoCount = saved.NoCount
        state.FmtOnly = saved.FmtOnly
        state.BrowseTable = saved.BrowseTable
        Return w.ToArray
    End Function

End Class

''' <summary>Little-endian writer of TDS tokens.</summary>
Public Class TokenWriter
    Private ReadOnly ms As New MemoryStream

    Public Sub Byte1(ByVal b As Integer)
        ms.WriteByte(CByte(b And &HFF))
    End Sub
    Public Sub U16(ByVal v As Integer)
        Raw(BitConverter.GetBytes(CUShort(v And &HFFFF)))
    End Sub
    Public Sub Int4(ByVal v As Integer)
        Raw(BitConverter.GetBytes(v))
    End Sub
    Public Sub Raw(ByVal b() As Byte)
        ms.Write(b, 0, b.Length)
    End Sub
    Public Sub BVarChar(ByVal s As String)
        Byte1(s.Length)
        Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub USVarChar(ByVal s As String)
        U16(s.Length)
        Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Public ReadOnly Property Length As Integer
        Get
            Return CInt(ms.Length)
        End Get
    End Property
    Public Function ToArray() As Byte()
        Return ms.ToArray
    End Function

    Public Sub Done(ByVal token As Byte, ByVal status As Integer, ByVal curCmd As Integer, ByVal count As Long)
        Byte1(token)
        U16(status)
        U16(curCmd)
        Raw(BitConverter.GetBytes(count))
    End Sub

    Public Sub EnvChange(ByVal type As Integer, ByVal newValue As String, ByVal oldValue As String)
        Dim e As New TokenWriter
        e.Byte1(type) : e.BVarChar(newValue) : e.BVarChar(oldValue)
        Byte1(&HE3) : U16(e.Length) : Raw(e.ToArray)
    End Sub

    Public Sub EnvChangeBytes(ByVal type As Integer, ByVal newValue() As Byte, ByVal oldValue() As Byte)
        Dim e As New TokenWriter
        e.Byte1(type) : e.Byte1(newValue.Length) : e.Raw(newValue) : e.Byte1(oldValue.Length) : e.Raw(oldValue)
        Byte1(&HE3) : U16(e.Length) : Raw(e.ToArray)
    End Sub

    Public Sub ErrorToken(ByVal number As Integer, ByVal severity As Integer, ByVal message As String, Optional ByVal proc As String = "")
        Dim e As New TokenWriter
        e.Int4(number) : e.Byte1(1) : e.Byte1(severity)
        ' The server name is fixed and the line number is always 1, where SQL Server reports the
        ' line of the failing statement.
        e.USVarChar(message) : e.BVarChar("TENSOTESTER") : e.BVarChar(If(proc, "")) : e.Int4(1)
        Byte1(&HAA) : U16(e.Length) : Raw(e.ToArray)
    End Sub
End Class

''' <summary>Reads the parameters of an RPC request.</summary>
Public Class TdsReader
    Private ReadOnly b() As Byte
    Public Position As Integer

    Public Sub New(ByVal data() As Byte, ByVal start As Integer)
        b = data
        Position = start
    End Sub

    Public Function Byte1() As Integer
        Position += 1
        Return b(Position - 1)
    End Function
    Public Function U16() As Integer
        Position += 2
        Return BitConverter.ToUInt16(b, Position - 2)
    End Function
    Public Function Int4() As Integer
        Position += 4
        Return BitConverter.ToInt32(b, Position - 4)
    End Function
    Public Function Bytes(ByVal n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(b, Position, r, 0, n)
        Position += n
        Return r
    End Function
    Public Function Unicode(ByVal chars As Integer) As String
        Return Encoding.Unicode.GetString(Bytes(chars * 2))
    End Function

    Private Function Plp() As Byte()
        Dim total As ULong = BitConverter.ToUInt64(b, Position)
        Position += 8
        If total = ULong.MaxValue Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n As Integer = Int4()
            If n = 0 Then Exit Do
            ms.Write(b, Position, n)
            Position += n
        Loop
        Return ms.ToArray
    End Function

    ''' <summary>TYPE_INFO followed by the value; DBNull for a null value.</summary>
    Public Function Value() As Object
        Dim type As Integer = Byte1()
        Select Case type
            Case &H30 : Return Byte1()
            Case &H32 : Return Byte1() <> 0
            Case &H34 : Return CInt(BitConverter.ToInt16(Bytes(2), 0))
            Case &H38 : Return Int4()
            Case &H7F : Return BitConverter.ToInt64(Bytes(8), 0)
            Case &H3B : Return CDbl(BitConverter.ToSingle(Bytes(4), 0))
            Case &H3E : Return BitConverter.ToDouble(Bytes(8), 0)
            Case &H26, &H68, &H6D, &H6F, &H6E, &H24
                Byte1()
                Dim n As Integer = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim d() As Byte = Bytes(n)
                Select Case type
                    Case &H26
                        Select Case n
                            Case 1 : Return CInt(d(0))
                            Case 2 : Return CInt(BitConverter.ToInt16(d, 0))
                            Case 4 : Return BitConverter.ToInt32(d, 0)
                            Case Else : Return BitConverter.ToInt64(d, 0)
                        End Select
                    Case &H68 : Return d(0) <> 0
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(d, 0)), BitConverter.ToDouble(d, 0))
                    Case &H6F
                        If n = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, 0)).AddMinutes(BitConverter.ToUInt16(d, 2))
                        Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(d, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, 4) / 0.3))
                    Case &H6E
                        Dim money As Long = If(n = 4, BitConverter.ToInt32(d, 0), (CLng(BitConverter.ToInt32(d, 0)) << 32) Or BitConverter.ToUInt32(d, 4))
                        Return money / 10000.0
                    Case Else : Return New Guid(d)
                End Select
            Case &H6A, &H6C
                Byte1()
                Byte1()
                Dim scale As Integer = Byte1()
                Dim n As Integer = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim sign As Integer = Byte1()
                Dim d() As Byte = Bytes(n - 1)
                Dim m As Decimal = 0
                For i As Integer = d.Length - 1 To 0 Step -1
                    m = m * 256D + d(i)
                Next
                m = m / CDec(Math.Pow(10, scale))
                Return CDbl(If(sign = 1, m, -m))
            Case &H28, &H29, &H2A, &H2B
                Dim scale As Integer = If(type = &H28, 0, Byte1())
                Dim n As Integer = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim d() As Byte = Bytes(n)
                Dim timeLen As Integer = If(type = &H28, 0, If(scale <= 2, 3, If(scale <= 4, 4, 5)))
                Dim ticks As Long = 0
                For i As Integer = timeLen - 1 To 0 Step -1
                    ticks = ticks * 256 + d(i)
                Next
                Dim time As TimeSpan = TimeSpan.FromTicks(CLng(ticks * Math.Pow(10, 7 - scale)))
                If type = &H29 Then Return New Date(1900, 1, 1).Add(time)
                Dim days As Integer = d(timeLen) Or (CInt(d(timeLen + 1)) << 8) Or (CInt(d(timeLen + 2)) << 16)
                Return New Date(1, 1, 1).AddDays(days).Add(time)
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                Dim maxLen As Integer = U16()
                Dim isText As Boolean = (type <> &HA5 AndAlso type <> &HAD)
                If isText Then Bytes(5)
                Dim d() As Byte
                If maxLen = &HFFFF Then
                    d = Plp()
                Else
                    Dim n As Integer = U16()
                    d = If(n = &HFFFF, Nothing, Bytes(n))
                End If
                If d Is Nothing Then Return DBNull.Value
                If Not isText Then Return d
                Return If(type = &HE7 OrElse type = &HEF, Encoding.Unicode.GetString(d), Encoding.Default.GetString(d))
            Case &H22, &H23, &H63
                Int4()
                If type <> &H22 Then Bytes(5)
                Dim ptr As Integer = Byte1()
                If ptr = 0 Then Return DBNull.Value
                Bytes(ptr + 8)
                Dim d() As Byte = Bytes(Int4())
                Return If(type = &H22, CObj(d), If(type = &H63, Encoding.Unicode.GetString(d), Encoding.Default.GetString(d)))
            Case Else
                Throw New SqlError(8016, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Parameter type 0x" & Hex(type) & " is not supported here.")
        End Select
    End Function
End Class
