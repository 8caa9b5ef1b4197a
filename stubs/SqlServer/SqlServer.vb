''' <summary>
''' Stand-in for SQL Server, for running the module where no SQL Server can be had. It speaks
''' the part of TDS 7.4 that System.Data.SqlClient uses for the module's calls (pre-login without
''' encryption, any login, SQL batches, sp_executesql) on 127.0.0.1, and hands every statement to
''' a SQLite database file, which does the work. Only what SQLite spells another way is rewritten:
''' "top N" becomes "limit N" and "isnull(" becomes "ifnull(".
''' Usage: SqlServer PORT DATABASE-FILE SCHEMA-FILE (the schema is applied to a new file).
''' </summary>
Module SqlServer
    Const PacketSize As Integer = 4096
    ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}
    Dim db As SqliteConnection

    Sub Main(args As String())
        Dim isNew As Boolean = Not File.Exists(args(1))
        db = New SqliteConnection("Data Source=" + args(1))
        db.Open()
        If isNew Then
            Using cmd = db.CreateCommand()
                cmd.CommandText = File.ReadAllText(args(2))
                cmd.ExecuteNonQuery()
            End Using
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in on 127.0.0.1," + args(0) + " with " + args(1))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    ''' <summary>Answers one connection's messages until the client goes away.</summary>
    Sub Serve(client As TcpClient)
        Using client
            Dim s As Stream = client.GetStream()
            Try
                Do
                    Dim type As Byte
                    Dim msg As Byte() = ReadMessage(s, type)
                    If msg Is Nothing Then Exit Do
                    Select Case type
                        Case &H12 ' PRELOGIN: version 15.0, encryption not supported, no instance, no MARS
                            Send(s, {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2, 0, 0})
                        Case &H10 ' LOGIN7: any login is accepted
                            Send(s, LoginAck())
                        Case &H1 ' SQL batch
                            Send(s, Execute(Encoding.Unicode.GetString(msg, HeadersLength(msg), msg.Length - HeadersLength(msg)), New List(Of KeyValuePair(Of String, Object))))
                        Case &H3 ' RPC: sp_executesql
                            Send(s, ExecuteRpc(msg))
                    End Select
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub

    ''' <summary>Reads the packets of one message and returns their data joined.</summary>
    Function ReadMessage(s As Stream, ByRef type As Byte) As Byte()
        Dim body As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not ReadFull(s, header) Then Return Nothing
            type = header(0)
            Dim data(header(2) * 256 + header(3) - 9) As Byte
            If Not ReadFull(s, data) Then Return Nothing
            body.Write(data, 0, data.Length)
        Loop Until (header(1) And 1) = 1
        Return body.ToArray()
    End Function

    Function ReadFull(s As Stream, buf As Byte()) As Boolean
        Dim n As Integer = 0
        While n < buf.Length
            Dim r As Integer = s.Read(buf, n, buf.Length - n)
            If r <= 0 Then Return False
            n += r
        End While
        Return True
    End Function

    ''' <summary>Sends a reply as tabular-result packets of at most PacketSize bytes.</summary>
    Sub Send(s As Stream, body As Byte())
        Dim pos As Integer = 0
        Dim id As Integer = 1
        Dim last As Boolean
        Do
            Dim n As Integer = Math.Min(PacketSize - 8, body.Length - pos)
            last = pos + n >= body.Length
            Dim header As Byte() = {4, If(last, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, id And 255, 0}
            s.Write(header, 0, 8)
            s.Write(body, pos, n)
            pos += n
            id += 1
        Loop Until last
    End Sub

    ''' <summary>The length of ALL_HEADERS, which starts a batch and an RPC request.</summary>
    Function HeadersLength(msg As Byte()) As Integer
        Return BitConverter.ToInt32(msg, 0)
    End Function

    Function LoginAck() As Byte()
        Dim m As New MemoryStream
        Dim w As New BinaryWriter(m, Encoding.Unicode)
        Dim ack As New BinaryWriter(New MemoryStream, Encoding.Unicode)
        ack.Write(CByte(1))
        ack.Write(New Byte() {&H74, 0, 0, 4})
        BVarChar(ack, "SQL Server stand-in")
        ack.Write(New Byte() {15, 0, 7, &HD0})
        Token(w, &HAD, ack)
        ' ENVCHANGE: the default collation, which the client needs to send text parameters
        Dim env As New BinaryWriter(New MemoryStream)
        env.Write(New Byte() {7, 5})
        env.Write(Collation)
        env.Write(CByte(0))
        Token(w, &HE3, env)
        w.Write(Done(0, 0))
        Return m.ToArray()
    End Function

    ''' <summary>Runs an sp_executesql request: statement, declarations, then named values.</summary>
    Function ExecuteRpc(msg As Byte()) As Byte()
        Dim r As New BinaryReader(New MemoryStream(msg), Encoding.Unicode)
        r.ReadBytes(HeadersLength(msg))
        Dim nameLength As Integer = r.ReadUInt16()
        If nameLength = &HFFFF Then r.ReadUInt16() Else r.ReadBytes(nameLength * 2)
        r.ReadUInt16()
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While r.BaseStream.Position < r.BaseStream.Length
            Dim name As New String(r.ReadChars(r.ReadByte()))
            r.ReadByte()
            values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
        End While
        Return Execute(CStr(values(0).Value), values.Skip(2).ToList())
    End Function

    ''' <summary>Reads one parameter's TYPE_INFO and value: int, float and nvarchar.</summary>
    Function ReadValue(r As BinaryReader) As Object
        Dim type As Byte = r.ReadByte()
        Select Case type
            Case &H26, &H6D ' INTN, FLTN
                r.ReadByte()
                Select Case r.ReadByte()
                    Case 0 : Return DBNull.Value
                    Case 4 : Return r.ReadInt32()
                    Case Else : Return If(type = &H26, CObj(r.ReadInt64()), CObj(r.ReadDouble()))
                End Select
            Case &HE7 ' NVARCHAR
                r.ReadBytes(7)
                Dim n As Integer = r.ReadUInt16()
                If n = &HFFFF Then Return DBNull.Value
                Return Encoding.Unicode.GetString(r.ReadBytes(n))
            Case Else
                Throw New NotSupportedException("parameter type " + type.ToString())
        End Select
    End Function

    ''' <summary>Runs one statement on SQLite and returns its result, or its error, as tokens.</summary>
    Function Execute(sql As String, values As List(Of KeyValuePair(Of String, Object))) As Byte()
        Dim m As New MemoryStream
        Dim w As New BinaryWriter(m, Encoding.Unicode)
        Dim top As Match = Regex.Match(sql, "\btop\s+(\d+)\s", RegexOptions.IgnoreCase)
        If top.Success Then sql = sql.Remove(top.Index, top.Length) + " limit " + top.Groups(1).Value
        sql = Regex.Replace(sql, "\bisnull\(", "ifnull(", RegexOptions.IgnoreCase)
        Try
            SyncLock db
                Using cmd = db.CreateCommand()
                    cmd.CommandText = sql
                    For Each v In values
                        cmd.Parameters.AddWithValue(v.Key, v.Value)
                    Next
                    Using reader = cmd.ExecuteReader()
                        Dim rows As New List(Of Object())
                        While reader.Read()
                            Dim row(reader.FieldCount - 1) As Object
                            reader.GetValues(row)
                            rows.Add(row)
                        End While
                        If reader.FieldCount > 0 Then
                            WriteRows(w, reader, rows)
                            w.Write(Done(&H10, rows.Count))
                        Else
                            w.Write(Done(&H10, reader.RecordsAffected))
                        End If
                    End Using
                End Using
            End SyncLock
        Catch ex As SqliteException
            Dim e As New BinaryWriter(New MemoryStream, Encoding.Unicode)
            e.Write(50000)
            e.Write(CByte(1))
            e.Write(CByte(16))
            e.Write(CUShort(ex.Message.Length))
            e.Write(ex.Message.ToCharArray())
            BVarChar(e, "stand-in")
            BVarChar(e, "")
            e.Write(1)
            Token(w, &HAA, e)
            w.Write(Done(&H2, 0))
        End Try
        Return m.ToArray()
    End Function

    ''' <summary>
    ''' COLMETADATA and ROW tokens. A column is bigint when all its values are integers, float when
    ''' they are numbers, else nvarchar (also when it holds no value at all).
    ''' </summary>
    Sub WriteRows(w As BinaryWriter, reader As SqliteDataReader, rows As List(Of Object()))
        Dim kinds(reader.FieldCount - 1) As Integer
        For Each row In rows
            For i As Integer = 0 To row.Length - 1
                If TypeOf row(i) Is Long Then
                    kinds(i) = Math.Max(kinds(i), 1)
                ElseIf TypeOf row(i) Is Double Then
                    kinds(i) = Math.Max(kinds(i), 2)
                ElseIf Not IsDBNull(row(i)) Then
                    kinds(i) = 3
                End If
            Next
        Next
        w.Write(CByte(&H81))
        w.Write(CUShort(kinds.Length))
        For i As Integer = 0 To kinds.Length - 1
            w.Write(0)
            w.Write(CUShort(1))
            Select Case kinds(i)
                Case 1 : w.Write(New Byte() {&H26, 8})
                Case 2 : w.Write(New Byte() {&H6D, 8})
                Case Else
                    kinds(i) = 3
                    w.Write(CByte(&HE7))
                    w.Write(CUShort(8000))
                    w.Write(Collation)
            End Select
            BVarChar(w, reader.GetName(i))
        Next
        For Each row In rows
            w.Write(CByte(&HD1))
            For i As Integer = 0 To kinds.Length - 1
                If IsDBNull(row(i)) Then
                    If kinds(i) = 3 Then w.Write(CUShort(&HFFFF)) Else w.Write(CByte(0))
                ElseIf kinds(i) = 1 Then
                    w.Write(CByte(8))
                    w.Write(CLng(row(i)))
                ElseIf kinds(i) = 2 Then
                    w.Write(CByte(8))
                    w.Write(CDbl(row(i)))
                Else
                    Dim text As Byte() = Encoding.Unicode.GetBytes(CStr(row(i)))
                    w.Write(CUShort(text.Length))
                    w.Write(text)
                End If
            Next
        Next
    End Sub

    Function Done(status As Integer, count As Long) As Byte()
        Dim m As New MemoryStream
        Dim w As New BinaryWriter(m)
        w.Write(CByte(&HFD))
        w.Write(CUShort(status))
        w.Write(CUShort(0))
        w.Write(count)
        Return m.ToArray()
    End Function

    ''' <summary>Writes a token whose body is preceded by its length.</summary>
    Sub Token(w As BinaryWriter, type As Byte, body As BinaryWriter)
        Dim data As Byte() = CType(body.BaseStream, MemoryStream).ToArray()
        w.Write(type)
        w.Write(CUShort(data.Length))
        w.Write(data)
    End Sub

    Sub BVarChar(w As BinaryWriter, text As String)
        w.Write(CByte(text.Length))
        w.Write(text.ToCharArray())
    End Sub
End Module
