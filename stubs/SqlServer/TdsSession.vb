' Part of the SQL Server stand-in: one client connection speaking TDS 7.4 — PRELOGIN (no
' encryption), LOGIN7 with any SQL login, SQL batches, RPC sp_executesql with parameters,
' transaction manager requests, and results as COLMETADATA / ROW / DONE tokens.
Imports System.Net.Sockets

Public Class TdsSession

    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly engine As SqlEngine
    Private packetSize As Integer = 4096
    Private con As SqliteConnection
    Private tran As SqliteTransaction
    Private tranId As Long

    Public Sub New(client As TcpClient, engine As SqlEngine)
        Me.client = client
        Me.stream = client.GetStream()
        Me.engine = engine
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte
                Dim msg = ReadMessage(type)
                If msg Is Nothing Then Exit Do
                Dim reply As New MemoryStream()
                Dim w As New BinaryWriter(reply, Encoding.Unicode)
                Select Case type
                    Case &H12 : Prelogin(w)
                    Case &H10 : Login(msg, w)
                    Case &H1 : ExecuteSql(w, Encoding.Unicode.GetString(msg, SkipHeaders(msg), msg.Length - SkipHeaders(msg)), New Dictionary(Of String, Object), False)
                    Case &H3 : Rpc(msg, w)
                    Case &HE : TransactionManager(msg, w)
                    Case &H6 : Done(w, &HFD, &H20, 0)
                    Case Else : Exit Do
                End Select
                Send(reply.ToArray())
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException
        Finally
            tran?.Dispose()
            con?.Dispose()
            client.Close()
        End Try
    End Sub

#Region "packets"
    Private Sub ReadExact(buf As Byte(), count As Integer)
        Dim got = 0
        While got < count
            Dim n = stream.Read(buf, got, count - got)
            If n = 0 Then Throw New IOException("closed")
            got += n
        End While
    End Sub

    ' One message, put together from its packets; Nothing when the client has gone.
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim body As New MemoryStream()
        Dim header(7) As Byte
        Do
            Try
                ReadExact(header, 8)
            Catch ex As IOException
                Return Nothing
            End Try
            type = header(0)
            ' On a reset-connection flag this stub only rolls back the open transaction, whereas
            ' SQL Server also resets the rest of the session's state, such as temporary tables and
            ' SET options.
            If (header(1) And &H8) <> 0 AndAlso tran IsNot Nothing Then ' reset connection
                tran.Rollback() : tran.Dispose() : tran = Nothing
            End If
            Dim payload((CInt(header(2)) << 8 Or header(3)) - 8 - 1) As Byte
            ReadExact(payload, payload.Length)
            body.Write(payload, 0, payload.Length)
        Loop While (header(1) And &H1) = 0
        Return body.ToArray()
    End Function

    Private Sub Send(data As Byte())
        Dim offset = 0, id As Byte = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - offset)
            Dim last = offset + n >= data.Length
            Dim packet(n + 7) As Byte
            packet(0) = &H4
            packet(1) = If(last, CByte(1), CByte(0))
            packet(2) = CByte((n + 8) >> 8) : packet(3) = CByte((n + 8) And &HFF)
            packet(6) = id : id = CByte((id + 1) And &HFF)
            Buffer.BlockCopy(data, offset, packet, 8, n)
            stream.Write(packet, 0, packet.Length)
            offset += n
            If last Then Exit Do
        Loop
    End Sub

    ' Requests of TDS 7.2 and later start with ALL_HEADERS, whose first four bytes give its length.
    Private Shared Function SkipHeaders(msg As Byte()) As Integer
        Return BitConverter.ToInt32(msg, 0)
    End Function
#End Region

#Region "tokens"
    Private Shared Sub BVarchar(w As BinaryWriter, s As String)
        w.Write(CByte(s.Length))
        w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    ' curCmd SELECT (&HC1) for a result set's DONE, so SqlClient counts only the other statements' rows.
    Private Shared Sub Done(w As BinaryWriter, token As Byte, status As Integer, count As Long, Optional curCmd As Integer = 0)
        w.Write(token)
        w.Write(CUShort(status))
        w.Write(CUShort(curCmd))
        w.Write(count)
    End Sub

    Private Shared Sub EnvChange(w As BinaryWriter, type As Byte, newValue As Byte(), oldValue As Byte())
        w.Write(CByte(&HE3))
        w.Write(CUShort(1 + newValue.Length + oldValue.Length))
        w.Write(type)
        w.Write(newValue)
        w.Write(oldValue)
    End Sub

    Private Shared Function BText(s As String) As Byte()
        Return New Byte() {CByte(s.Length)}.Concat(Encoding.Unicode.GetBytes(s)).ToArray()
    End Function

    Private Shared Sub ErrorToken(w As BinaryWriter, number As Integer, message As String)
        Dim body As New MemoryStream()
        Dim b As New BinaryWriter(body)
        b.Write(number)
        b.Write(CByte(1))
        b.Write(CByte(16))
        b.Write(CUShort(message.Length)) : b.Write(Encoding.Unicode.GetBytes(message))
        BVarchar(b, "STANDIN")
        BVarchar(b, "")
        b.Write(1)
        w.Write(CByte(&HAA))
        w.Write(CUShort(body.Length))
        w.Write(body.ToArray())
    End Sub
#End Region

#Region "login"
    Private Sub Prelogin(w As BinaryWriter)
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS; then the terminator.
        Dim data As Byte()() = {New Byte() {15, 0, 7, 208, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim offset = data.Length * 5 + 1
        For i = 0 To data.Length - 1
            w.Write(CByte(i))
            w.Write(CByte(offset >> 8)) : w.Write(CByte(offset And &HFF))
            w.Write(CByte(0)) : w.Write(CByte(data(i).Length))
            offset += data(i).Length
        Next
        w.Write(CByte(&HFF))
        For Each d In data
            w.Write(d)
        Next
    End Sub

    Private Shared Function LoginText(msg As Byte(), at As Integer) As String
        Dim offset = BitConverter.ToUInt16(msg, at), chars = BitConverter.ToUInt16(msg, at + 2)
        Return Encoding.Unicode.GetString(msg, offset, chars * 2)
    End Function

    Private Sub Login(msg As Byte(), w As BinaryWriter)
        packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(msg, 8)))
        Dim db = LoginText(msg, 68)
        If db = "" Then db = "master"
        Try
            If Not engine.Exists(db) Then
                Throw New TdsError(4060, "Cannot open database """ & db & """ requested by the login. The login failed.")
            End If
            con = engine.Open(db)
        Catch ex As TdsError
            ErrorToken(w, ex.Number, ex.Message)
            Done(w, &HFD, &H2, 0)
            Return
        End Try
        EnvChange(w, 1, BText(db), BText("master"))
        EnvChange(w, 7, New Byte() {5, &H9, &H4, &HD0, &H0, &H34}, New Byte() {0})
        EnvChange(w, 2, BText("us_english"), BText(""))
        EnvChange(w, 4, BText(packetSize.ToString()), BText("4096"))
        Dim ack As New MemoryStream()
        Dim a As New BinaryWriter(ack)
        a.Write(CByte(1))
        a.Write(New Byte() {&H74, 0, 0, 4})
        BVarchar(a, "Microsoft SQL Server")
        a.Write(New Byte() {15, 0, 7, 208})
        w.Write(CByte(&HAD))
        w.Write(CUShort(ack.Length))
        w.Write(ack.ToArray())
        Done(w, &HFD, 0, 0)
    End Sub
#End Region

#Region "requests"
    Private Sub TransactionManager(msg As Byte(), w As BinaryWriter)
        Dim at = SkipHeaders(msg)
        Dim request = BitConverter.ToUInt16(msg, at)
        Dim descriptor = BitConverter.GetBytes(tranId)
        Try
            ' Only begin, commit and rollback are acted on; any other transaction manager request,
            ' such as a save point, gets a bare DONE here without doing anything.
            Select Case request
                Case 5 ' begin
                    tran = con.BeginTransaction()
                    tranId += 1
                    EnvChange(w, 8, New Byte() {8}.Concat(BitConverter.GetBytes(tranId)).ToArray(), New Byte() {0})
                Case 7, 8 ' commit, rollback
                    If tran IsNot Nothing Then
                        If request = 7 Then tran.Commit() Else tran.Rollback()
                        tran.Dispose()
                        tran = Nothing
                    End If
                    EnvChange(w, CByte(If(request = 7, 9, 10)), New Byte() {0}, New Byte() {8}.Concat(descriptor).ToArray())
            End Select
            Done(w, &HFD, 0, 0)
        Catch ex As SqliteException
            ErrorToken(w, 3902, ex.Message)
            Done(w, &HFD, &H2, 0)
        End Try
    End Sub

    Private Sub Rpc(msg As Byte(), w As BinaryWriter)
        Dim r As New BinaryReader(New MemoryStream(msg), Encoding.Unicode)
        r.BaseStream.Position = SkipHeaders(msg)
        Dim nameLength = r.ReadUInt16()
        Dim procId = If(nameLength = &HFFFF, r.ReadUInt16(), 0)
        If nameLength <> &HFFFF Then procId = If(Encoding.Unicode.GetString(r.ReadBytes(nameLength * 2)).ToLowerInvariant() = "sp_executesql", 10, 0)
        r.ReadUInt16() ' option flags
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While r.BaseStream.Position < msg.Length
            Dim name = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
            r.ReadByte() ' status
            values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
        End While
        If procId <> 10 OrElse values.Count = 0 Then
            ' SQL Server names the missing procedure in this message; this stub leaves the name
            ' out.
            ErrorToken(w, 2812, "Could not find stored procedure.")
            Done(w, &HFE, &H2, 0)
            Return
        End If
        Dim args As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        ' The second value, sp_executesql's parameter definition list, is skipped, so the declared
        ' types and OUTPUT markers have no effect here, unlike SQL Server, which converts
        ' arguments to the declared types and returns output values.
        For Each kv In values.Skip(2)
            args(kv.Key) = kv.Value
        Next
        Dim ok = ExecuteSql(w, CStr(values(0).Value), args, True)
        w.Write(CByte(&H79)) : w.Write(If(ok, 0, 1))
        Done(w, &HFE, If(ok, 0, &H2), 0)
    End Sub

    ' A parameter value: TYPE_INFO then the value, for the types SqlClient sends for strings,
    ' binaries, integers, floats and bits.
    Private Shared Function ReadValue(r As BinaryReader) As Object
        Dim type = r.ReadByte()
        Select Case type
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' (n)varchar, (n)char, varbinary, binary
                Dim maxLength = r.ReadUInt16()
                If type <> &HA5 AndAlso type <> &HAD Then r.ReadBytes(5) ' collation
                Dim bytes As Byte()
                If maxLength = &HFFFF Then
                    If r.ReadUInt64() = &HFFFFFFFFFFFFFFFFUL Then Return DBNull.Value
                    Dim all As New MemoryStream()
                    Do
                        Dim chunk = r.ReadUInt32()
                        If chunk = 0 Then Exit Do
                        all.Write(r.ReadBytes(CInt(chunk)))
                    Loop
                    bytes = all.ToArray()
                Else
                    Dim length = r.ReadUInt16()
                    If length = &HFFFF Then Return DBNull.Value
                    bytes = r.ReadBytes(length)
                End If
                If type = &HE7 OrElse type = &HEF Then Return Encoding.Unicode.GetString(bytes)
                If type = &HA7 OrElse type = &HAF Then Return Encoding.Latin1.GetString(bytes)
                Return bytes
            Case &H26, &H6D, &H68 ' intn, fltn, bitn
                r.ReadByte()
                Dim length = r.ReadByte()
                If length = 0 Then Return DBNull.Value
                Dim b = r.ReadBytes(length)
                If type = &H6D Then Return If(length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                Select Case length
                    Case 1 : Return CLng(b(0))
                    Case 2 : Return CLng(BitConverter.ToInt16(b, 0))
                    Case 4 : Return CLng(BitConverter.ToInt32(b, 0))
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H38 : Return CLng(r.ReadInt32())
            Case &H7F : Return r.ReadInt64()
            Case &H3E : Return r.ReadDouble()
            Case Else
                Throw New TdsError(8016, "The incoming parameter type " & type & " is not supported.")
        End Select
    End Function

    ' Runs one batch; its result sets and row counts, or its error, go to w. False on error.
    Private Function ExecuteSql(w As BinaryWriter, sql As String, args As Dictionary(Of String, Object), inProc As Boolean) As Boolean
        Dim doneToken As Byte = If(inProc, &HFF, &HFD)
        Dim result As New MemoryStream()
        Dim rw As New BinaryWriter(result, Encoding.Unicode)
        Try
            Dim m = Regex.Match(sql, "^\s*(BACKUP\s+DATABASE\s+(\S+)\s+TO\s+DISK\s*=\s*(\S+)|RESTORE\s+VERIFYONLY\s+FROM\s+DISK\s*=\s*(\S+)|RESTORE\s+DATABASE\s+(\S+)\s+FROM\s+DISK\s*=\s*(\S+))", RegexOptions.IgnoreCase)
            If m.Success Then
                If m.Groups(2).Success Then
                    engine.Backup(Argument(m.Groups(2).Value, args), Argument(m.Groups(3).Value, args))
                ElseIf m.Groups(4).Success Then
                    engine.Verify(Argument(m.Groups(4).Value, args))
                Else
                    engine.Restore(Argument(m.Groups(5).Value, args), Argument(m.Groups(6).Value, args))
                End If
                Done(rw, doneToken, 0, 0)
            Else
                Using cmd = con.CreateCommand()
                    cmd.Transaction = tran
                    cmd.CommandText = engine.Translate(sql, cmd)
                    For Each kv In args
                        cmd.Parameters.AddWithValue(kv.Key, kv.Value)
                    Next
                    Using r = cmd.ExecuteReader()
                        Do
                            If r.FieldCount > 0 Then WriteResultSet(rw, r, doneToken)
                        Loop While r.NextResult()
                        Done(rw, doneToken, If(r.RecordsAffected >= 0, &H10, 0), Math.Max(0, r.RecordsAffected))
                    End Using
                End Using
            End If
        Catch ex As TdsError
            ErrorToken(w, ex.Number, ex.Message)
            Done(w, doneToken, &H2, 0)
            Return False
        Catch ex As SqliteException
            ' Every SQLite failure is reported as error 50000 with SQLite's own text, whereas SQL
            ' Server gives each failure its own number and message.
            ErrorToken(w, 50000, ex.Message)
            Done(w, doneToken, &H2, 0)
            Return False
        End Try
        w.Write(result.ToArray())
        Return True
    End Function

    ' A value in BACKUP / RESTORE: a parameter, a quoted string, or a (bracketed) name.
    Private Shared Function Argument(text As String, args As Dictionary(Of String, Object)) As String
        text = text.TrimEnd(";"c, ","c)
        If text.StartsWith("@") Then
            If Not args.ContainsKey(text) Then Throw New TdsError(137, "Must declare the scalar variable """ & text & """.")
            Return CStr(args(text))
        End If
        If text.StartsWith("N'", StringComparison.OrdinalIgnoreCase) Then text = text.Substring(1)
        If text.StartsWith("'") Then Return text.Substring(1, text.Length - 2).Replace("''", "'")
        Return text.Trim("["c, "]"c)
    End Function

    ' COLMETADATA, ROW tokens and DONE: text as nvarchar, integers as bigint, reals as float and
    ' blobs as varbinary(max), each column typed by its values (else by its declared type).
    Private Shared Sub WriteResultSet(w As BinaryWriter, r As SqliteDataReader, doneToken As Byte)
        Dim rows As New List(Of Object())
        While r.Read()
            Dim row(r.FieldCount - 1) As Object
            r.GetValues(row)
            rows.Add(row)
        End While
        Dim kinds(r.FieldCount - 1) As Char
        For c = 0 To r.FieldCount - 1
            Dim column = c
            Dim sample = rows.Select(Function(x) x(column)).FirstOrDefault(Function(v) Not TypeOf v Is DBNull)
            Dim decl = ""
            Try
                decl = r.GetDataTypeName(c).ToUpperInvariant()
            Catch ex As InvalidOperationException
            End Try
            If TypeOf sample Is Long OrElse (sample Is Nothing AndAlso decl.Contains("INT")) Then
                kinds(c) = "I"c
            ElseIf TypeOf sample Is Double OrElse (sample Is Nothing AndAlso (decl.Contains("REAL") OrElse decl.Contains("FLOA") OrElse decl.Contains("DOUB"))) Then
                kinds(c) = "F"c
            ElseIf TypeOf sample Is Byte() OrElse (sample Is Nothing AndAlso (decl.Contains("BLOB") OrElse decl.Contains("BINARY"))) Then
                kinds(c) = "B"c
            Else
                kinds(c) = "T"c
            End If
        Next

        w.Write(CByte(&H81))
        w.Write(CUShort(r.FieldCount))
        For c = 0 To r.FieldCount - 1
            w.Write(0) ' user type
            w.Write(CUShort(1)) ' nullable
            ' Columns are described only as bigint, float, varbinary(max) or nvarchar(max), so
            ' SqlClient sees int columns as Int64 and dates as strings, whereas SQL Server reports
            ' each column's declared type.
            Select Case kinds(c)
                Case "I"c : w.Write(New Byte() {&H26, 8})
                Case "F"c : w.Write(New Byte() {&H6D, 8})
                Case "B"c : w.Write(New Byte() {&HA5, &HFF, &HFF})
                Case Else : w.Write(New Byte() {&HE7, &HFF, &HFF, &H9, &H4, &HD0, &H0, &H34})
            End Select
            BVarchar(w, r.GetName(c))
        Next

        For Each row In rows
            w.Write(CByte(&HD1))
            For c = 0 To row.Length - 1
                Dim v = row(c)
                If kinds(c) = "I"c OrElse kinds(c) = "F"c Then
                    If TypeOf v Is DBNull Then
                        w.Write(CByte(0))
                    ElseIf kinds(c) = "I"c Then
                        w.Write(CByte(8)) : w.Write(Convert.ToInt64(v))
                    Else
                        w.Write(CByte(8)) : w.Write(Convert.ToDouble(v))
                    End If
                ElseIf TypeOf v Is DBNull Then
                    w.Write(&HFFFFFFFFFFFFFFFFUL)
                Else
                    ' varbinary(max) and nvarchar(max) as one PLP chunk.
                    Dim bytes = If(kinds(c) = "B"c AndAlso TypeOf v Is Byte(), DirectCast(v, Byte()),
                                   If(kinds(c) = "B"c, Encoding.UTF8.GetBytes(v.ToString()), Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))))
                    w.Write(CULng(bytes.Length))
                    If bytes.Length > 0 Then w.Write(CUInt(bytes.Length)) : w.Write(bytes)
                    w.Write(0UI)
                End If
            Next
        Next
        Done(w, doneToken, &H11, rows.Count, &HC1)
    End Sub
#End Region

End Class
