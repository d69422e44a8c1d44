'Stands in for Microsoft SQL Server, which these machines can't have. It speaks the part of TDS 7.4
'that System.Data.SqlClient uses with the time clock (PRELOGIN without TLS, LOGIN7, SQL batches, RPC
'sp_executesql, result sets, row counts and errors) on 127.0.0.1, and hands the SQL to SQLite.
'Usage: SqlServerStandIn App.config database-file [SQL files run when the database is new]
'It listens at the port of the config's ConString and takes its user and password.
Module SqlServerStandIn
    Private ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Database As SqliteConnection
    Private User As String
    Private Password As String

    Sub Main(args As String())
        Dim setting As New DbConnectionStringBuilder With {
            .ConnectionString = XDocument.Load(args(0)).Descendants("add").First(Function(a) a.@name = "ConString").@connectionString}
        User = setting("User ID")
        Password = setting("Password")
        Dim isNew As Boolean = Not File.Exists(args(1))
        Database = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = args(1)}.ToString())
        Database.Open()
        If isNew Then
            For Each file In args.Skip(2)
                Using command = Database.CreateCommand()
                    command.CommandText = TSql(IO.File.ReadAllText(file))
                    command.ExecuteNonQuery()
                End Using
            Next
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(CStr(setting("Data Source")).Split(","c)(1)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on " & listener.LocalEndpoint.ToString())
        Do
            Dim client = listener.AcceptTcpClient()
            Dim thread As New Threading.Thread(Sub() Serve(client)) With {.IsBackground = True}
            thread.Start()
        Loop
    End Sub

    'What T-SQL spells differently from SQLite: N'…' literals and the identity column.
    Private Function TSql(sql As String) As String
        ' Only these two rewrites are made, so T-SQL that SQLite does not accept fails here, where
        ' SQL Server would run it.
        sql = Regex.Replace(sql, "(?<![\w'])N'", "'")
        Return Regex.Replace(sql, "\bINT\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s+PRIMARY\s+KEY",
                             "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
    End Function

    Private Sub Serve(client As TcpClient)
        Dim packetSize As Integer = 4096
        Using client
            Dim stream = client.GetStream()
            Do
                Dim type As Byte
                Dim message = ReadMessage(stream, type)
                If message Is Nothing Then Return
                Dim reply As New BinaryWriter(New MemoryStream(), Encoding.Unicode)
                Select Case type
                    Case &H12 'PRELOGIN: VERSION 15.0, ENCRYPTION 2 (not supported: no TLS at all)
                        reply.Write(New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 0, 0, 0, 0, 2})
                    Case &H10 'LOGIN7
                        packetSize = BitConverter.ToInt32(message, 8)
                        Dim given = message.Skip(BitConverter.ToUInt16(message, 44)).Take(BitConverter.ToUInt16(message, 46) * 2).
                            Select(Function(b) CByte((((b Xor &HA5) << 4) Or ((b Xor &HA5) >> 4)) And &HFF)).ToArray()
                        Dim userName = UnicodeAt(message, 40)
                        If userName <> User OrElse Encoding.Unicode.GetString(given) <> Password Then
                            WriteError(reply, &HFD, 18456, 14, "Login failed for user '" & userName & "'.")
                            Send(stream, reply, packetSize)
                            Return
                        End If
                        WriteToken(reply, &HE3, New Byte() {7, 5}.Concat(Collation).Concat({CByte(0)}).ToArray())
                        Dim name = Encoding.Unicode.GetBytes("SQL Server stand-in")
                        WriteToken(reply, &HAD, New Byte() {1, &H74, 0, 0, 4, CByte(name.Length \ 2)}.Concat(name).Concat({15, 0, 0, 0}).ToArray())
                        WriteDone(reply, &HFD, 0, 0)
                    Case &H1 'SQL batch
                        Dim start = BitConverter.ToInt32(message, 0)
                        Run(reply, Encoding.Unicode.GetString(message, start, message.Length - start), New List(Of SqliteParameter), False)
                    Case &H3 'RPC: only sp_executesql (ProcID 10)
                        Dim reader As New BinaryReader(New MemoryStream(message), Encoding.Unicode)
                        reader.BaseStream.Position = BitConverter.ToInt32(message, 0)
                        If reader.ReadUInt16() <> &HFFFF OrElse reader.ReadUInt16() <> 10 Then
                            WriteError(reply, &HFE, 2812, 16, "Only sp_executesql is served.")
                        Else
                            reader.ReadUInt16() 'option flags
                            Dim parameters As New List(Of SqliteParameter)
                            Try
                                Do While reader.BaseStream.Position < message.Length
                                    parameters.Add(ReadParameter(reader))
                                Loop
                                Run(reply, CStr(parameters(0).Value), parameters.Skip(2).ToList(), True)
                            Catch ex As NotSupportedException
                                WriteError(reply, &HFE, 50000, 16, ex.Message)
                            End Try
                        End If
                    Case Else
                        ' Packet types other than prelogin, login, batch and RPC get an error here
                        ' instead of being served. This includes the attention packet SqlClient
                        ' sends to cancel a command.
                        WriteError(reply, &HFD, 50000, 16, "The stand-in does not serve TDS packets of type " & type & ".")
                End Select
                Send(stream, reply, packetSize)
            Loop
        End Using
    End Sub

    'One whole message: the payloads of its packets up to the one marked end of message.
    Private Function ReadMessage(stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream()
        Dim header(7) As Byte
        Do
            If stream.ReadAtLeast(header, 8, False) < 8 Then Return Nothing
            type = header(0)
            Dim payload(header(2) * 256 + header(3) - 9) As Byte
            stream.ReadExactly(payload)
            message.Write(payload)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray()
    End Function

    Private Sub Send(stream As Stream, reply As BinaryWriter, packetSize As Integer)
        Dim data = CType(reply.BaseStream, MemoryStream).ToArray()
        Dim offset = 0, id = 1
        Do
            Dim size = Math.Min(packetSize - 8, data.Length - offset)
            Dim last = offset + size = data.Length
            stream.Write(New Byte() {4, CByte(If(last, 1, 0)), CByte((size + 8) >> 8), CByte((size + 8) And &HFF), 0, 0, CByte(id And &HFF), 0})
            stream.Write(data, offset, size)
            offset += size
            id += 1
            If last Then Return
        Loop
    End Sub

    Private Function UnicodeAt(login As Byte(), field As Integer) As String
        Return Encoding.Unicode.GetString(login, BitConverter.ToUInt16(login, field), BitConverter.ToUInt16(login, field + 2) * 2)
    End Function

    'A parameter of sp_executesql: NVARCHAR or DATETIMN, the types SqlClient sends for String and Date.
    Private Function ReadParameter(reader As BinaryReader) As SqliteParameter
        Dim name = New String(reader.ReadChars(reader.ReadByte()))
        reader.ReadByte() 'status flags
        Dim type = reader.ReadByte()
        Select Case type
            Case &HE7
                reader.ReadUInt16()
                reader.ReadBytes(5)
                Dim length = reader.ReadUInt16()
                Return New SqliteParameter(name, If(length = &HFFFF, CObj(DBNull.Value), Encoding.Unicode.GetString(reader.ReadBytes(length))))
            Case &H6F
                reader.ReadByte()
                If reader.ReadByte() = 0 Then Return New SqliteParameter(name, DBNull.Value)
                Return New SqliteParameter(name, #1/1/1900#.AddDays(reader.ReadInt32()).AddMilliseconds(reader.ReadUInt32() / 0.3))
            Case Else
                Throw New NotSupportedException("The stand-in does not take parameters of TDS type " & type & ".")
        End Select
    End Function

    'Runs the statements and writes their result sets and row counts, or the error as SQL Server would.
    Private Sub Run(reply As BinaryWriter, sql As String, parameters As List(Of SqliteParameter), rpc As Boolean)
        Dim done As Byte = If(rpc, &HFF, &HFD)
        Dim final As Byte = If(rpc, &HFE, &HFD)
        Try
            ' All connections share one SQLite connection under this lock, so batches run one at a
            ' time, whereas SQL Server runs sessions side by side.
            SyncLock Database
                Using command = Database.CreateCommand()
                    command.CommandText = TSql(sql)
                    command.Parameters.AddRange(parameters)
                    Using reader = command.ExecuteReader()
                        Do
                            If reader.FieldCount > 0 Then WriteDone(reply, done, &H11, WriteResultSet(reply, reader))
                        Loop While reader.NextResult()
                        If reader.RecordsAffected >= 0 Then WriteDone(reply, done, &H11, reader.RecordsAffected)
                    End Using
                End Using
            End SyncLock
            WriteDone(reply, final, 0, 0)
        Catch ex As Exception When TypeOf ex Is SqliteException OrElse TypeOf ex Is FormatException
            ' Every SQLite error goes out as number 50000 with severity 16, so the client never
            ' sees the specific error numbers SQL Server would give.
            WriteError(reply, final, 50000, 16, ex.Message)
        End Try
    End Sub

    'Columns declared INT go as INTN, DATE or TIME as DATETIMN, the rest as NVARCHAR.
    Private Function TdsType(declared As String) As Byte
        declared = declared.ToUpperInvariant()
        Return If(declared.Contains("INT"), &H26, If(declared.Contains("DATE") OrElse declared.Contains("TIME"), &H6F, &HE7))
    End Function

    Private Function WriteResultSet(reply As BinaryWriter, reader As SqliteDataReader) As Integer
        Dim types = Enumerable.Range(0, reader.FieldCount).Select(Function(i) TdsType(reader.GetDataTypeName(i))).ToArray()
        reply.Write(CByte(&H81))
        reply.Write(CUShort(types.Length))
        For i = 0 To types.Length - 1
            reply.Write(0)
            reply.Write(CUShort(1)) 'nullable
            reply.Write(types(i))
            If types(i) = &HE7 Then
                ' Every NVARCHAR column is declared 8000 bytes long whatever its declared size,
                ' unlike SQL Server, which reports each column's own length.
                reply.Write(CUShort(8000))
                reply.Write(Collation)
            Else
                ' INT columns go out with length 8, so SqlClient reads them as Long, unlike SQL
                ' Server, which sends an INT column as a 4-byte Integer.
                reply.Write(CByte(8))
            End If
            reply.Write(CByte(reader.GetName(i).Length))
            reply.Write(reader.GetName(i).ToCharArray())
        Next
        Dim rows = 0
        Do While reader.Read()
            reply.Write(CByte(&HD1))
            For i = 0 To types.Length - 1
                Dim value = reader.GetValue(i)
                If IsDBNull(value) Then
                    If types(i) = &HE7 Then reply.Write(CUShort(&HFFFF)) Else reply.Write(CByte(0))
                ElseIf types(i) = &H26 Then
                    reply.Write(CByte(8))
                    ' SQLite can keep text in an INT column, which Val turns into its leading
                    ' number or 0. SQL Server refuses to store such text at all.
                    reply.Write(If(TypeOf value Is String, CLng(Val(value)), Convert.ToInt64(value)))
                ElseIf types(i) = &H6F Then
                    Dim time = Convert.ToDateTime(value, Globalization.CultureInfo.InvariantCulture)
                    reply.Write(CByte(8))
                    reply.Write((time.Date - #1/1/1900#).Days)
                    reply.Write(CUInt(Math.Round(time.TimeOfDay.TotalMilliseconds * 0.3)))
                Else
                    Dim text = Encoding.Unicode.GetBytes(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
                    reply.Write(CUShort(text.Length))
                    reply.Write(text)
                End If
            Next
            rows += 1
        Loop
        Return rows
    End Function

    Private Sub WriteToken(reply As BinaryWriter, token As Byte, body As Byte())
        reply.Write(token)
        reply.Write(CUShort(body.Length))
        reply.Write(body)
    End Sub

    Private Sub WriteDone(reply As BinaryWriter, token As Byte, status As UShort, count As Long)
        reply.Write(token)
        reply.Write(status)
        reply.Write(CUShort(0))
        reply.Write(count)
    End Sub

    'An ERROR token, then the DONE (or DONEPROC) token that ends the reply with its error bit set.
    Private Sub WriteError(reply As BinaryWriter, done As Byte, number As Integer, severity As Byte, text As String)
        Dim body As New BinaryWriter(New MemoryStream(), Encoding.Unicode)
        body.Write(number)
        body.Write(CByte(1))
        body.Write(severity)
        body.Write(CUShort(text.Length))
        body.Write(text.ToCharArray())
        body.Write(New Byte() {0, 0, 0, 0, 0, 0})
        WriteToken(reply, &HAA, CType(body.BaseStream, MemoryStream).ToArray())
        WriteDone(reply, done, 2, 0)
    End Sub
End Module
