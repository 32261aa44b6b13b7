' One client connection: reads TDS messages and answers them with token streams.
Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>
''' Serves one client connection on its own thread: each TDS request message gets one buffered token
''' stream as its reply, sent as packets, and its SQL runs on this session's SQLite catalog. Unlike
''' SQL Server, it never offers encryption and does not check the login's user and password.
''' </summary>
Friend Class TdsSession
    ' SQL_Latin1_General_CP1_CI_AS (code page 1252)
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)
    Private ReadOnly _server As TdsServer
    Private ReadOnly _client As TcpClient
    Private ReadOnly _net As NetworkStream
    Private ReadOnly _buf As New MemoryStream()
    Private ReadOnly _w As BinaryWriter
    Private ReadOnly _thread As Thread
    Private _packetSize As Integer = 4096
    Private _nextPacketSize As Integer
    Private _db As SqliteConnection
    Private _tran As Long       ' descriptor of the open transaction, 0 = none
    Private _tranCount As Long

    Sub New(server As TdsServer, client As TcpClient)
        _server = server
        _client = client
        _net = client.GetStream()
        _w = New BinaryWriter(_buf)
        _thread = New Thread(AddressOf Run) With {.IsBackground = True}
    End Sub

    Sub Start()
        _thread.Start()
    End Sub

    Sub Close()
        _client.Close()
        If _thread.IsAlive Then _thread.Join(5000)
    End Sub

    Private Sub Run()
        Try
            Do
                Dim type, status As Integer
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                ' A reset-connection request only rolls back an open transaction here, whereas SQL
                ' Server also resets the session's other state.
                If (status And &H8) <> 0 AndAlso _tran <> 0 Then EndTran() ' reset connection
                Try
                    Select Case type
                        Case 18 : PreLogin()
                        Case 16 : Login(msg)
                        Case 1 : Batch(msg)
                        Case 3 : Rpc(msg)
                        Case 14 : TranMgr(msg)
                        ' Requests are answered one at a time, so an attention only gets a DONE
                        ' with its attention bit; SQL Server also cancels the request still
                        ' running.
                        Case 6 : Done(&HFD, &H20, 0, 0) ' attention
                        Case Else : Throw New NotSupportedException("TDS message type " & type & " is not supported.")
                    End Select
                Catch ex As Exception
                    _buf.SetLength(0)
                    ErrorToken(Engine.ErrorText(ex))
                    Done(If(type = 3, &HFE, &HFD), &H2, 0, 0)
                End Try
                Send()
            Loop
        Catch ex As Exception
            ' connection closed
        Finally
            If _tran <> 0 Then EndTran()
            If _db IsNot Nothing Then _db.Dispose()
            _client.Close()
            _server.Remove(Me)
        End Try
    End Sub

    ' ---- packets ----

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream()
        Dim h(7) As Byte
        Do
            If Not ReadFull(h) Then Return Nothing
            type = h(0)
            status = h(1)
            Dim body((CInt(h(2)) << 8 Or h(3)) - 9) As Byte
            If Not ReadFull(body) Then Return Nothing
            ms.Write(body, 0, body.Length)
        Loop Until (status And 1) <> 0
        Return ms.ToArray()
    End Function

    Private Function ReadFull(b As Byte()) As Boolean
        Dim n = 0
        While n < b.Length
            Dim k = _net.Read(b, n, b.Length - n)
            If k <= 0 Then Return False
            n += k
        End While
        Return True
    End Function

    ' Sends the buffered tokens as one reply message (type 4) cut into packets.
    Private Sub Send()
        Dim data = _buf.ToArray()
        _buf.SetLength(0)
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(_packetSize - 8, data.Length - pos)
            Dim p(n + 7) As Byte
            p(0) = 4
            p(1) = CByte(If(pos + n >= data.Length, 1, 0))
            p(2) = CByte((n + 8) >> 8)
            p(3) = CByte((n + 8) And 255)
            p(6) = CByte(id And 255)
            Array.Copy(data, pos, p, 8, n)
            _net.Write(p, 0, p.Length)
            pos += n
            id += 1
        Loop While pos < data.Length
        If _nextPacketSize > 0 Then _packetSize = _nextPacketSize : _nextPacketSize = 0
    End Sub

    ' ---- requests ----

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION = not supported, INSTOPT, THREADID, MARS = off
        Dim opts = {New Byte() {12, 0, 7, 208, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim off = opts.Length * 5 + 1
        For i = 0 To opts.Length - 1
            B(i) : B(off >> 8) : B(off And 255) : B(0) : B(opts(i).Length)
            off += opts(i).Length
        Next
        B(&HFF)
        For Each o In opts
            _w.Write(o)
        Next
    End Sub

    Private Sub Login(m As Byte())
        Dim ver = BitConverter.GetBytes(BitConverter.ToUInt32(m, 4))
        Dim size = BitConverter.ToInt32(m, 8)
        size = If(size = 0, 4096, Math.Max(512, Math.Min(32767, size)))
        Dim catalog = Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, 68), BitConverter.ToUInt16(m, 70) * 2)
        _db = _server.OpenCatalog(catalog)
        EnvChange(1, Encoding.Unicode.GetBytes(catalog), Encoding.Unicode.GetBytes("master"), 2)
        EnvChange(7, Collation, {}, 1)
        ' LOGINACK: SQL interface, the TDS version asked for (high byte first), server name and version 12.0.2000
        Dim prog = "Microsoft SQL Server"
        B(&HAD) : U16(1 + 4 + 1 + prog.Length * 2 + 4) : B(1)
        _w.Write({ver(3), ver(2), ver(1), ver(0)})
        BVarChar(prog)
        _w.Write(New Byte() {12, 0, 7, 208})
        EnvChange(4, Encoding.Unicode.GetBytes(size.ToString(CultureInfo.InvariantCulture)), Encoding.Unicode.GetBytes("4096"), 2)
        Done(&HFD, 0, 0, 0)
        _nextPacketSize = size
    End Sub

    Private Sub Batch(m As Byte())
        Dim p = AllHeaders(m)
        Dim r = Engine.Run(_db, Encoding.Unicode.GetString(m, p, m.Length - p), Nothing)
        Results(r, &HFD)
        ' A batch gets one final DONE with the rows affected by all its statements, where SQL
        ' Server reports each statement with a DONE of its own.
        If r.Dml Then Done(&HFD, &H10, &HC3, r.Affected) Else Done(&HFD, 0, 0, 0)
    End Sub

    ' RPC: sp_executesql (by name or id 10) or a procedure of the schema by name.
    Private Sub Rpc(m As Byte())
        Dim rd As New BinaryReader(New MemoryStream(m))
        rd.BaseStream.Position = AllHeaders(m)
        Dim nameLen = rd.ReadUInt16()
        Dim name As String
        If nameLen = &HFFFF Then
            Dim id = rd.ReadUInt16()
            ' Of the numbered system procedures only sp_executesql is accepted here; SQL Server
            ' also takes the others, such as sp_prepare and sp_execute.
            If id <> 10 Then Throw New NotSupportedException("RPC procedure id " & id & " is not supported.")
            name = "sp_executesql"
        Else
            name = Encoding.Unicode.GetString(rd.ReadBytes(nameLen * 2)).Split("."c).Last().Trim("["c, "]"c)
        End If
        rd.ReadUInt16() ' option flags
        Dim values As New List(Of Object)
        Dim args As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        While rd.BaseStream.Position < m.Length AndAlso m(CInt(rd.BaseStream.Position)) < &H80 ' &H80/&HFF: next RPC of a batch
            Dim pname = Encoding.Unicode.GetString(rd.ReadBytes(rd.ReadByte() * 2))
            rd.ReadByte() ' status flags
            Dim v = ReadValue(rd)
            values.Add(v)
            If pname <> "" Then args(pname) = v
        End While
        Dim sql As String
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            If values.Count = 0 OrElse IsDBNull(values(0)) Then Throw New ArgumentException("sp_executesql needs a statement.")
            sql = CStr(values(0)) ' @stmt and @params come first and may be unnamed
            args.Remove("@stmt")
            args.Remove("@params")
        Else
            sql = Engine.ProcedureBody(_db, name)
        End If
        Dim r = Engine.Run(_db, sql, args)
        Results(r, &HFF)
        If r.Dml Then Done(&HFF, &H11, &HC3, r.Affected)
        ' The return status is always 0 and no output parameter values are sent back, unlike SQL
        ' Server, which returns the procedure's RETURN value and its output parameters.
        B(&H79) : _w.Write(0) ' RETURNSTATUS 0
        Done(&HFE, 0, 0, 0)
    End Sub

    ' Transaction manager request: begin (5), commit (7), rollback (8).
    Private Sub TranMgr(m As Byte())
        Dim req = BitConverter.ToUInt16(m, AllHeaders(m))
        Select Case req
            Case 5
                ' The isolation level and transaction name that a begin request carries are
                ' ignored here, where SQL Server applies them.
                Exec("BEGIN IMMEDIATE")
                _tranCount += 1
                _tran = _tranCount
                EnvChange(8, BitConverter.GetBytes(_tran), {}, 1)
            Case 7
                Exec("COMMIT")
                EnvChange(9, {}, BitConverter.GetBytes(_tran), 1)
                _tran = 0
            Case 8
                EnvChange(10, {}, BitConverter.GetBytes(_tran), 1)
                EndTran()
            Case Else
                Throw New NotSupportedException("Transaction request " & req & " is not supported.")
        End Select
        Done(&HFD, 0, 0, 0)
    End Sub

    ' Rolls back the open transaction (none may be left if SQLite ended it after an error).
    Private Sub EndTran()
        _tran = 0
        Try
            Exec("ROLLBACK")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Exec(sql As String)
        Using cmd As New SqliteCommand(sql, _db)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Length of the ALL_HEADERS block at the start of a request (transaction descriptor etc., ignored).
    Private Shared Function AllHeaders(m As Byte()) As Integer
        If m.Length < 4 Then Return 0
        Dim n = BitConverter.ToInt32(m, 0)
        Return If(n >= 4 AndAlso n <= m.Length, n, 0)
    End Function

    ' A parameter value: TYPE_INFO then the value. Integers and bits as Long, real numbers as Double,
    ' dates as text yyyy-MM-dd HH:mm:ss.fff, strings as String, NULL as DBNull.
    Private Shared Function ReadValue(rd As BinaryReader) As Object
        Dim t = rd.ReadByte()
        Select Case t
            Case &H26, &H68, &H6D, &H6F ' INTN, BITN, FLTN, DATETIMN
                rd.ReadByte()
                Dim n = rd.ReadByte()
                If n = 0 Then Return DBNull.Value
                If t = &H6D AndAlso n = 4 Then Return Double.Parse(rd.ReadSingle().ToString("R", CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
                If t = &H6D Then Return rd.ReadDouble()
                If t = &H6F Then
                    Dim d As DateTime
                    If n = 4 Then
                        d = New DateTime(1900, 1, 1).AddDays(rd.ReadUInt16()).AddMinutes(rd.ReadUInt16())
                    Else
                        d = New DateTime(1900, 1, 1).AddDays(rd.ReadInt32()).AddMilliseconds(Math.Round(rd.ReadUInt32() * 10 / 3.0))
                    End If
                    Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
                End If
                Select Case n
                    Case 1 : Return CLng(rd.ReadByte())
                    Case 2 : Return CLng(rd.ReadInt16())
                    Case 4 : Return CLng(rd.ReadInt32())
                    Case Else : Return rd.ReadInt64()
                End Select
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                rd.ReadByte() : rd.ReadByte()
                Dim scale = rd.ReadByte()
                Dim n = rd.ReadByte()
                If n = 0 Then Return DBNull.Value
                Dim positive = rd.ReadByte() = 1
                Dim mag(15) As Byte
                Array.Copy(rd.ReadBytes(n - 1), mag, n - 1)
                Return CDbl(New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), Not positive, scale))
            Case &HA7, &HAF, &HE7, &HEF ' BIGVARCHR, BIGCHAR, NVARCHAR, NCHAR
                Dim max = rd.ReadUInt16()
                rd.ReadBytes(5) ' collation
                Dim enc = If(t >= &HE7, Encoding.Unicode, Ansi)
                If max = &HFFFF Then ' PLP: total length, then chunks up to a zero-length one
                    If rd.ReadUInt64() = UInt64.MaxValue Then Return DBNull.Value
                    Dim ms As New MemoryStream()
                    Do
                        Dim k = rd.ReadInt32()
                        If k = 0 Then Exit Do
                        ms.Write(rd.ReadBytes(k), 0, k)
                    Loop
                    Return enc.GetString(ms.ToArray())
                End If
                Dim len = rd.ReadUInt16()
                Return If(len = &HFFFF, DBNull.Value, CObj(enc.GetString(rd.ReadBytes(len))))
            Case &H23, &H63 ' TEXT, NTEXT
                rd.ReadInt32() : rd.ReadBytes(5)
                Dim len = rd.ReadInt32()
                Return If(len = -1, DBNull.Value, CObj(If(t = &H63, Encoding.Unicode, Ansi).GetString(rd.ReadBytes(len))))
            Case Else
                Throw New NotSupportedException("Parameter type 0x" & Hex(t) & " is not supported.")
        End Select
    End Function

    ' ---- tokens ----

    ' Every result set (COLMETADATA, ROWs, DONE or DONEINPROC with its row count).
    Private Sub Results(r As BatchResult, doneToken As Integer)
        For Each rs In r.Sets
            Dim kinds = Enumerable.Range(0, rs.Names.Count).Select(Function(i) Engine.Kind(rs, i)).ToArray()
            B(&H81) : U16(kinds.Length)
            For i = 0 To kinds.Length - 1
                _w.Write(0) : U16(1) ' user type, flags: nullable
                Select Case kinds(i)
                    Case "bit" : B(&H68) : B(1)
                    Case "i1" : B(&H26) : B(1)
                    Case "i2" : B(&H26) : B(2)
                    Case "i4" : B(&H26) : B(4)
                    Case "i8" : B(&H26) : B(8)
                    Case "r4" : B(&H6D) : B(4)
                    Case "r8" : B(&H6D) : B(8)
                    Case "dt" : B(&H6F) : B(8)
                    Case "s" : B(&HE7) : U16(8000) : _w.Write(Collation)
                    Case Else : B(&HE7) : U16(&HFFFF) : _w.Write(Collation)
                End Select
                BVarChar(rs.Names(i))
            Next
            For Each row In rs.Rows
                B(&HD1)
                For i = 0 To kinds.Length - 1
                    WriteValue(kinds(i), row(i))
                Next
            Next
            Done(doneToken, &H11, &HC1, rs.Rows.Count)
        Next
    End Sub

    Private Sub WriteValue(k As String, v As Object)
        If IsDBNull(v) Then
            If k = "s" Then
                U16(&HFFFF)
            ElseIf k = "smax" Then
                _w.Write(UInt64.MaxValue)
            Else
                B(0)
            End If
            Return
        End If
        Select Case k
            Case "bit" : B(1) : B(If(CBool(v), 1, 0))
            Case "i1" : B(1) : B(CByte(v))
            Case "i2" : B(2) : _w.Write(CShort(v))
            Case "i4" : B(4) : _w.Write(CInt(v))
            Case "i8" : B(8) : _w.Write(CLng(v))
            Case "r4" : B(4) : _w.Write(CSng(v))
            Case "r8" : B(8) : _w.Write(CDbl(v))
            Case "dt" ' days since 1900-01-01, 1/300 s since midnight
                Dim d = CDate(v)
                Dim days = (d.Date - New DateTime(1900, 1, 1)).Days
                Dim t = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If t >= 25920000 Then days += 1 : t = 0
                B(8) : _w.Write(days) : _w.Write(CUInt(t))
            Case "s"
                Dim b = Encoding.Unicode.GetBytes(CStr(v))
                U16(b.Length) : _w.Write(b)
            Case Else ' PLP: total length, one chunk, terminator
                Dim b = Encoding.Unicode.GetBytes(CStr(v))
                _w.Write(CULng(b.Length))
                If b.Length > 0 Then _w.Write(b.Length) : _w.Write(b)
                _w.Write(0)
        End Select
    End Sub

    Private Sub ErrorToken(msg As String)
        Dim server = "SqlServer"
        B(&HAA) : U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + server.Length * 2 + 1 + 4)
        _w.Write(50000) : B(1) : B(16) ' number, state, class
        U16(msg.Length) : _w.Write(Encoding.Unicode.GetBytes(msg))
        BVarChar(server) : BVarChar("")
        _w.Write(1) ' line
    End Sub

    Private Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : _w.Write(count)
    End Sub

    ' ENVCHANGE; the lengths of the values count units of unit bytes (2 for strings, 1 for binary).
    Private Sub EnvChange(type As Integer, newV As Byte(), oldV As Byte(), unit As Integer)
        B(&HE3) : U16(3 + newV.Length + oldV.Length) : B(type)
        B(newV.Length \ unit) : _w.Write(newV)
        B(oldV.Length \ unit) : _w.Write(oldV)
    End Sub

    Private Sub BVarChar(s As String)
        B(s.Length) : _w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Private Sub B(v As Integer)
        _w.Write(CByte(v))
    End Sub

    Private Sub U16(v As Integer)
        _w.Write(CUShort(v))
    End Sub
End Class
