' Stand-in for the central SQL Server: speaks the part of TDS 7.4 that the managed SqlClient uses
' (pre-login without encryption, login, SQL batches, sp_executesql calls with typed and output
' parameters, transaction requests) and hands each statement on to a SQLite database.
Public Class TdsServer

    Private Const PacketSize As Integer = 4096
    Private Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private Const UtcNow As String = "strftime('%Y-%m-%d %H:%M:%f','now')"
    Private Shared ReadOnly SqlBaseDate As New DateTime(1900, 1, 1)
    Private Shared ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}

    ' TDS data types that the stand-in reads and writes.
    Private Const IntN As Byte = &H26, BitN As Byte = &H68, DateTimeN As Byte = &H6F, MoneyN As Byte = &H6E
    Private Const GuidType As Byte = &H24, FloatN As Byte = &H6D, NVarChar As Byte = &HE7, NChar As Byte = &HEF, NText As Byte = &H63

    Private ReadOnly _databasePath As String
    Private _listener As TcpListener

    Public Sub New(ByVal databasePath As String)
        _databasePath = databasePath
        If Not File.Exists(databasePath) Then
            Using connection As SqliteConnection = OpenDatabase()
                Using command As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Server.sql")), connection)
                    command.ExecuteNonQuery()
                End Using
            End Using
        End If
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>Listens on 127.0.0.1 at the port (0 picks a free one) and serves each client on a thread of its own.</summary>
    Public Sub Start(ByVal port As Integer)
        _listener = New TcpListener(IPAddress.Loopback, port)
        _listener.Start()
        Dim accepting As New Thread(Sub()
                                        Do
                                            Dim client As TcpClient = _listener.AcceptTcpClient()
                                            Dim serving As New Thread(Sub() Serve(client)) With {.IsBackground = True}
                                            serving.Start()
                                        Loop
                                    End Sub) With {.IsBackground = True}
        accepting.Start()
    End Sub

    Private Function OpenDatabase() As SqliteConnection
        Dim connection As New SqliteConnection("Data Source=" & _databasePath)
        connection.Open()
        Using command As New SqliteCommand("PRAGMA busy_timeout = 10000", connection)
            command.ExecuteNonQuery()
        End Using
        Return connection
    End Function

    Private Sub Serve(ByVal client As TcpClient)
        Try
            Using connection As TcpClient = client, stream As NetworkStream = client.GetStream(), database As SqliteConnection = OpenDatabase()
                Dim inTransaction As Boolean = False
                Do
                    Dim status As Byte
                    Dim type As Byte
                    Dim message As TdsReader = ReadMessage(stream, type, status)
                    If message Is Nothing Then Exit Do
                    ' A pooled connection that is handed out again starts without the old transaction.
                    If (status And &H18) <> 0 AndAlso inTransaction Then
                        Execute(database, "ROLLBACK")
                        inTransaction = False
                    End If
                    Dim response As New TdsWriter()
                    Select Case type
                        Case &H12
                            WritePreLogin(response)
                        Case &H10
                            WriteLogin(response)
                        Case &H1
                            message.SkipHeaders()
                            RunBatch(database, message.ReadUnicode(message.Remaining \ 2), New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), response, False)
                        Case &H3
                            message.SkipHeaders()
                            RunProcedureCall(database, message, response)
                        Case &HE
                            message.SkipHeaders()
                            inTransaction = RunTransactionRequest(database, message.ReadUInt16(), inTransaction, response)
                        ' An attention gets a DONE at once: each request runs to its end before
                        ' the next message is read, so nothing is cancelled, unlike SQL Server,
                        ' which stops the batch that is running.
                        Case &H6
                            WriteDone(response, &HFD, &H20, 0)
                        Case Else
                            Throw New InvalidDataException("TDS message type " & type & " is not served.")
                    End Select
                    Send(stream, response.ToArray())
                Loop
            End Using
        Catch ex As IOException
            ' The client went away.
        End Try
    End Sub

    Private Shared Function ReadMessage(ByVal stream As Stream, ByRef type As Byte, ByRef status As Byte) As TdsReader
        Dim data As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadExactly(stream, header, 8) Then Return Nothing
            If data.Length = 0 Then
                type = header(0)
                status = header(1)
            End If
            Dim payload((header(2) * 256 + header(3)) - 9) As Byte
            If Not ReadExactly(stream, payload, payload.Length) Then Return Nothing
            data.Write(payload, 0, payload.Length)
        Loop While (header(1) And 1) = 0
        Return New TdsReader(data.ToArray())
    End Function

    Private Shared Function ReadExactly(ByVal stream As Stream, ByVal buffer() As Byte, ByVal count As Integer) As Boolean
        Dim offset As Integer = 0
        While offset < count
            Dim read As Integer = stream.Read(buffer, offset, count - offset)
            If read = 0 Then Return False
            offset += read
        End While
        Return True
    End Function

    ' A response goes out as tabular-result packets of at most PacketSize bytes.
    Private Shared Sub Send(ByVal stream As Stream, ByVal data() As Byte)
        Dim offset As Integer = 0
        Dim packetId As Byte = 1
        Do
            Dim length As Integer = Math.Min(PacketSize - 8, data.Length - offset)
            Dim last As Boolean = offset + length = data.Length
            Dim packet(length + 7) As Byte
            packet(0) = &H4
            packet(1) = If(last, CByte(1), CByte(0))
            packet(2) = CByte((length + 8) >> 8)
            packet(3) = CByte((length + 8) And &HFF)
            packet(6) = packetId
            Array.Copy(data, offset, packet, 8, length)
            stream.Write(packet, 0, packet.Length)
            offset += length
            packetId = CByte((packetId + 1) And &HFF)
            If last Then Exit Do
        Loop
    End Sub

    ' Version, encryption not supported (so no TLS follows), instance, thread id, no MARS.
    Private Shared Sub WritePreLogin(ByVal response As TdsWriter)
        Dim options()() As Byte = {New Byte() {11, 0, 12, 56, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim offset As Integer = options.Length * 5 + 1
        For i As Integer = 0 To options.Length - 1
            response.WriteByte(CByte(i))
            response.WriteBigEndian16(offset)
            response.WriteBigEndian16(options(i).Length)
            offset += options(i).Length
        Next
        response.WriteByte(&HFF)
        For Each value() As Byte In options
            response.WriteBytes(value)
        Next
    End Sub

    ''' <summary>
    ''' Every login succeeds: the login record is never read, so any user name and password connect,
    ''' unlike SQL Server, which checks them. The database name and packet size sent back are fixed
    ''' whatever the client asked for.
    ''' </summary>
    Private Shared Sub WriteLogin(ByVal response As TdsWriter)
        WriteEnvChange(response, 1, Encoding.Unicode.GetBytes("AdventureWorks"), Encoding.Unicode.GetBytes("master"), True)
        WriteEnvChange(response, 7, Collation, New Byte() {}, False)
        WriteEnvChange(response, 4, Encoding.Unicode.GetBytes(PacketSize.ToString()), Encoding.Unicode.GetBytes(PacketSize.ToString()), True)
        Dim name() As Byte = Encoding.Unicode.GetBytes("Microsoft SQL Server")
        response.WriteByte(&HAD)
        response.WriteUInt16(1 + 4 + 1 + name.Length + 4)
        response.WriteByte(1)
        response.WriteBytes(New Byte() {&H74, 0, 0, &H4})
        response.WriteByte(CByte(name.Length \ 2))
        response.WriteBytes(name)
        response.WriteBytes(New Byte() {11, 0, 12, 56})
        WriteDone(response, &HFD, 0, 0)
    End Sub

    ' Values are B_VARCHAR (a length in characters) when text, else B_VARBYTE (a length in bytes).
    Private Shared Sub WriteEnvChange(ByVal response As TdsWriter, ByVal type As Byte, ByVal newValue() As Byte, ByVal oldValue() As Byte, ByVal text As Boolean)
        Dim divisor As Integer = If(text, 2, 1)
        response.WriteByte(&HE3)
        response.WriteUInt16(3 + newValue.Length + oldValue.Length)
        response.WriteByte(type)
        response.WriteByte(CByte(newValue.Length \ divisor))
        response.WriteBytes(newValue)
        response.WriteByte(CByte(oldValue.Length \ divisor))
        response.WriteBytes(oldValue)
    End Sub

    Private Shared Sub WriteDone(ByVal response As TdsWriter, ByVal token As Byte, ByVal status As Integer, ByVal rowCount As Long)
        response.WriteByte(token)
        response.WriteUInt16(status)
        response.WriteUInt16(0)
        response.WriteInt64(rowCount)
    End Sub

    ''' <summary>
    ''' Every error carries one fixed number, state and class, unlike SQL Server, whose errors carry
    ''' their own numbers and severities; the client sees only the message text differ.
    ''' </summary>
    Private Shared Sub WriteError(ByVal response As TdsWriter, ByVal message As String)
        Dim text() As Byte = Encoding.Unicode.GetBytes(message)
        Dim server() As Byte = Encoding.Unicode.GetBytes("localhost")
        response.WriteByte(&HAA)
        response.WriteUInt16(4 + 1 + 1 + 2 + text.Length + 1 + server.Length + 1 + 4)
        response.WriteInt32(50000)
        response.WriteByte(1)
        response.WriteByte(16)
        response.WriteUInt16(text.Length \ 2)
        response.WriteBytes(text)
        response.WriteByte(CByte(server.Length \ 2))
        response.WriteBytes(server)
        response.WriteByte(0)
        response.WriteInt32(1)
    End Sub

    ' Begin (5), commit (7) and rollback (8) of the connection's transaction, on its SQLite connection.
    Private Shared Function RunTransactionRequest(ByVal database As SqliteConnection, ByVal request As Integer, ByVal inTransaction As Boolean, ByVal response As TdsWriter) As Boolean
        Dim descriptor() As Byte = BitConverter.GetBytes(1L)
        Try
            Select Case request
                Case 5
                    Execute(database, "BEGIN")
                    WriteEnvChange(response, 8, descriptor, New Byte() {}, False)
                    inTransaction = True
                Case 7, 8
                    If inTransaction Then Execute(database, If(request = 7, "COMMIT", "ROLLBACK"))
                    WriteEnvChange(response, CByte(If(request = 7, 9, 10)), New Byte() {}, descriptor, False)
                    inTransaction = False
                Case Else
                    ' Only begin, commit and rollback are served, and on one level only: a second
                    ' begin fails in SQLite and a save-point request gives an error, whereas SQL
                    ' Server nests transactions and serves save points.
                    Throw New NotSupportedException("Transaction request " & request & " is not served.")
            End Select
            WriteDone(response, &HFD, 0, 0)
        Catch ex As Exception
            WriteError(response, ex.Message)
            WriteDone(response, &HFD, 2, 0)
        End Try
        Return inTransaction
    End Function

    Private Shared Sub Execute(ByVal database As SqliteConnection, ByVal sql As String)
        Using command As New SqliteCommand(sql, database)
            command.ExecuteNonQuery()
        End Using
    End Sub

    ' sp_executesql: the statement, the parameter declarations, then the parameters by name; the
    ' output parameters go back as RETURNVALUE tokens.
    Private Shared Sub RunProcedureCall(ByVal database As SqliteConnection, ByVal message As TdsReader, ByVal response As TdsWriter)
        Dim nameLength As Integer = message.ReadUInt16()
        Dim procedure As String = If(nameLength = &HFFFF, message.ReadUInt16().ToString(), message.ReadUnicode(nameLength))
        message.ReadUInt16()
        Dim unnamed As New List(Of Object)
        Dim variables As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim outputs As New List(Of Tuple(Of Integer, String, Byte, Integer))
        Dim ordinal As Integer = 0
        While message.Remaining > 0
            Dim name As String = message.ReadUnicode(message.ReadByte())
            Dim status As Byte = message.ReadByte()
            Dim type As Byte, length As Integer
            Dim value As Object = ReadParameterValue(message, type, length)
            If name = "" Then
                unnamed.Add(value)
            Else
                variables(name) = value
                If (status And 1) <> 0 Then outputs.Add(Tuple.Create(ordinal, name, type, length))
            End If
            ordinal += 1
        End While
        ' Only sp_executesql is run, by name or by its procedure id; any other procedure gives an
        ' error here, whereas SQL Server runs it.
        If procedure <> "10" AndAlso Not procedure.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            WriteError(response, "Procedure " & procedure & " is not served.")
            WriteDone(response, &HFE, 2, 0)
            Return
        End If
        If Not RunBatch(database, CStr(unnamed(0)), variables, response, True) Then Return
        response.WriteByte(&H79)
        response.WriteInt32(0)
        For Each output As Tuple(Of Integer, String, Byte, Integer) In outputs
            response.WriteByte(&HAC)
            response.WriteUInt16(output.Item1)
            response.WriteByte(CByte(output.Item2.Length))
            response.WriteBytes(Encoding.Unicode.GetBytes(output.Item2))
            response.WriteByte(1)
            response.WriteInt32(0)
            response.WriteUInt16(1)
            WriteTypeInfo(response, output.Item3, output.Item4)
            WriteValue(response, output.Item3, output.Item4, variables(output.Item2))
        Next
        WriteDone(response, &HFE, 0, 0)
    End Sub

    ''' <summary>
    ''' Runs each statement of the batch on SQLite with the variables as parameters. Result sets go
    ''' back as COLMETADATA and ROW tokens, each statement ends with a DONE (DONEINPROC in a call);
    ''' a failure goes back as an ERROR token. Returns whether all statements ran.
    ''' </summary>
    Private Shared Function RunBatch(ByVal database As SqliteConnection, ByVal sql As String, ByVal variables As Dictionary(Of String, Object), ByVal response As TdsWriter, ByVal inProcedure As Boolean) As Boolean
        Dim doneToken As Byte = If(inProcedure, CByte(&HFF), CByte(&HFD))
        Dim rowCount As Long = 0
        Try
            For Each statement As String In SplitStatements(sql)
                ' Statements are not parsed as T-SQL: they run on SQLite after the text changes of
                ' Translate, so T-SQL that SQLite lacks fails with SQLite's message. An assignment
                ' runs its right side as a SELECT, and its first value becomes the variable.
                Dim assignment As Match = Regex.Match(statement, "^(?:SET|SELECT)\s+(@\w+)\s*=\s*(.+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Using command As New SqliteCommand(Translate(If(assignment.Success, "SELECT " & assignment.Groups(2).Value, statement), rowCount), database)
                    For Each variable As KeyValuePair(Of String, Object) In variables
                        Dim value As Object = If(variable.Value, DBNull.Value)
                        If TypeOf value Is DateTime Then value = CDate(value).ToString(DateFormat, CultureInfo.InvariantCulture)
                        command.Parameters.Add(New SqliteParameter(variable.Key, value))
                    Next
                    If assignment.Success Then
                        variables(assignment.Groups(1).Value) = command.ExecuteScalar()
                        WriteDone(response, doneToken, 1, 0)
                        Continue For
                    End If
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        If reader.FieldCount > 0 Then
                            rowCount = WriteResultSet(response, reader)
                        Else
                            rowCount = reader.RecordsAffected
                        End If
                    End Using
                    WriteDone(response, doneToken, &H11, rowCount)
                End Using
            Next
            If Not inProcedure Then WriteDone(response, &HFD, 0, 0)
            Return True
        Catch ex As Exception
            WriteError(response, ex.Message)
            WriteDone(response, If(inProcedure, CByte(&HFE), CByte(&HFD)), 2, 0)
            Return False
        End Try
    End Function

    ' Statements follow each other without semicolons: a new one starts at SET @variable and at
    ' SET IDENTITY_INSERT, which SQLite does not need (it takes explicit keys as they are).
    Private Shared Function SplitStatements(ByVal sql As String) As List(Of String)
        Dim statements As New List(Of String)
        For Each part As String In Regex.Split(sql, "(?=\bSET\s+(?:@|IDENTITY_INSERT\b))", RegexOptions.IgnoreCase)
            Dim statement As String = Regex.Replace(part, "^\s*SET\s+IDENTITY_INSERT\s+\S+\s+(?:ON|OFF)\b", "", RegexOptions.IgnoreCase).Trim()
            If statement <> "" Then statements.Add(statement)
        Next
        Return statements
    End Function

    Private Shared Function Translate(ByVal statement As String, ByVal rowCount As Long) As String
        statement = Regex.Replace(statement, "\bdbo\.", "", RegexOptions.IgnoreCase)
        statement = Regex.Replace(statement, "\bGETUTCDATE\s*\(\s*\)", UtcNow, RegexOptions.IgnoreCase)
        Return Regex.Replace(statement, "@@rowcount\b", rowCount.ToString(), RegexOptions.IgnoreCase)
    End Function

    Private Shared Function WriteResultSet(ByVal response As TdsWriter, ByVal reader As SqliteDataReader) As Long
        Dim rows As New List(Of Object())
        While reader.Read()
            Dim values(reader.FieldCount - 1) As Object
            reader.GetValues(values)
            rows.Add(values)
        End While
        response.WriteByte(&H81)
        response.WriteUInt16(reader.FieldCount)
        Dim types(reader.FieldCount - 1) As Tuple(Of Byte, Integer)
        For i As Integer = 0 To reader.FieldCount - 1
            Dim column As Integer = i
            types(i) = ColumnType(reader.GetDataTypeName(i), rows.Select(Function(r) r(column)).FirstOrDefault(Function(v) Not IsDBNull(v)))
            response.WriteInt32(0)
            response.WriteUInt16(1)
            WriteTypeInfo(response, types(i).Item1, types(i).Item2)
            Dim name As String = reader.GetName(i)
            response.WriteByte(CByte(name.Length))
            response.WriteBytes(Encoding.Unicode.GetBytes(name))
        Next
        For Each values() As Object In rows
            response.WriteByte(&HD1)
            For i As Integer = 0 To values.Length - 1
                WriteValue(response, types(i).Item1, types(i).Item2, values(i))
            Next
        Next
        Return rows.Count
    End Function

    ' The TDS type of a column from its declared type, or from its values where it has none.
    Private Shared Function ColumnType(ByVal declared As String, ByVal sample As Object) As Tuple(Of Byte, Integer)
        ' Column types come from the type names that SQLite reports, not from the server's real
        ' types; any name not listed, DECIMAL included, goes back as NVARCHAR, so such values
        ' reach the client as text.
        Dim name As String = Regex.Replace(If(declared, ""), "\(.*$", "").Trim().ToUpperInvariant()
        If name = "" Then
            If TypeOf sample Is Long Then name = "BIGINT"
            If TypeOf sample Is Double Then name = "FLOAT"
            If sample Is Nothing Then name = "INT"
        End If
        Select Case name
            Case "INT", "INTEGER" : Return Tuple.Create(IntN, 4)
            Case "BIGINT" : Return Tuple.Create(IntN, 8)
            Case "SMALLINT" : Return Tuple.Create(IntN, 2)
            Case "TINYINT" : Return Tuple.Create(IntN, 1)
            Case "BIT" : Return Tuple.Create(BitN, 1)
            Case "DATETIME" : Return Tuple.Create(DateTimeN, 8)
            Case "MONEY" : Return Tuple.Create(MoneyN, 8)
            Case "UNIQUEIDENTIFIER" : Return Tuple.Create(GuidType, 16)
            Case "FLOAT", "REAL" : Return Tuple.Create(FloatN, 8)
            Case Else : Return Tuple.Create(NVarChar, 8000)
        End Select
    End Function

    Private Shared Sub WriteTypeInfo(ByVal response As TdsWriter, ByVal type As Byte, ByVal length As Integer)
        ' Every text column is announced with one fixed length and collation, whatever its
        ' declared length, unlike SQL Server, which reports each column's own.
        If type = NVarChar OrElse type = NChar OrElse type = NText Then
            response.WriteByte(NVarChar)
            response.WriteUInt16(8000)
            response.WriteBytes(Collation)
        Else
            response.WriteByte(type)
            response.WriteByte(CByte(length))
        End If
    End Sub

    Private Shared Sub WriteValue(ByVal response As TdsWriter, ByVal type As Byte, ByVal length As Integer, ByVal value As Object)
        Dim text As Boolean = type = NVarChar OrElse type = NChar OrElse type = NText
        If value Is Nothing OrElse IsDBNull(value) Then
            If text Then response.WriteUInt16(&HFFFF) Else response.WriteByte(0)
            Return
        End If
        If text Then
            Dim bytes() As Byte = Encoding.Unicode.GetBytes(Convert.ToString(value, CultureInfo.InvariantCulture))
            response.WriteUInt16(bytes.Length)
            response.WriteBytes(bytes)
            Return
        End If
        response.WriteByte(CByte(length))
        Select Case type
            Case IntN
                Dim number As Long = Convert.ToInt64(value, CultureInfo.InvariantCulture)
                response.WriteBytes(BitConverter.GetBytes(number).Take(length).ToArray())
            Case BitN
                response.WriteByte(If(Convert.ToBoolean(value, CultureInfo.InvariantCulture), CByte(1), CByte(0)))
            Case DateTimeN
                Dim time As DateTime = Convert.ToDateTime(value, CultureInfo.InvariantCulture)
                Dim days As Integer = (time.Date - SqlBaseDate).Days
                ' Rounded down to the 1/300 s of DATETIME, so that an anchor never lies after the
                ' server's clock: a row stamped just after it still falls into the next window.
                Dim ticks As Long = CLng(Math.Floor(time.TimeOfDay.TotalMilliseconds * 0.3))
                response.WriteInt32(days)
                response.WriteInt32(CInt(ticks))
            Case MoneyN
                Dim money As Long = CLng(Decimal.Round(Convert.ToDecimal(value, CultureInfo.InvariantCulture) * 10000D))
                response.WriteInt32(CInt(money >> 32))
                response.WriteInt32(CInt(money And &HFFFFFFFFL))
            Case GuidType
                response.WriteBytes(If(TypeOf value Is Byte(), CType(value, Byte()), New Guid(value.ToString()).ToByteArray()))
            Case FloatN
                response.WriteBytes(BitConverter.GetBytes(Convert.ToDouble(value, CultureInfo.InvariantCulture)))
        End Select
    End Sub

    ' A parameter's TYPE_INFO and value, as the managed SqlClient sends them.
    Private Shared Function ReadParameterValue(ByVal message As TdsReader, ByRef type As Byte, ByRef length As Integer) As Object
        type = message.ReadByte()
        Select Case type
            Case NVarChar, NChar
                length = message.ReadUInt16()
                message.ReadBytes(5)
                If length = &HFFFF Then Return message.ReadPartiallyLengthPrefixed()
                Dim size As Integer = message.ReadUInt16()
                Return If(size = &HFFFF, DBNull.Value, CObj(message.ReadUnicode(size \ 2)))
            Case NText
                length = message.ReadInt32()
                message.ReadBytes(5)
                Dim size As Integer = message.ReadInt32()
                Return If(size = -1, DBNull.Value, CObj(message.ReadUnicode(size \ 2)))
            Case IntN, BitN, DateTimeN, MoneyN, GuidType, FloatN
                length = message.ReadByte()
                Dim size As Integer = message.ReadByte()
                If size = 0 Then Return DBNull.Value
                Dim data() As Byte = message.ReadBytes(size)
                Select Case type
                    Case IntN
                        Select Case size
                            Case 1 : Return data(0)
                            Case 2 : Return BitConverter.ToInt16(data, 0)
                            Case 4 : Return BitConverter.ToInt32(data, 0)
                            Case Else : Return BitConverter.ToInt64(data, 0)
                        End Select
                    Case BitN
                        Return data(0) <> 0
                    Case DateTimeN
                        Dim ticks As Long = If(size = 8, BitConverter.ToUInt32(data, 4), BitConverter.ToUInt16(data, 2) * 18000L)
                        Dim days As Integer = If(size = 8, BitConverter.ToInt32(data, 0), BitConverter.ToUInt16(data, 0))
                        Return SqlBaseDate.AddDays(days).AddMilliseconds(Math.Floor(ticks / 0.3 + 0.5))
                    Case MoneyN
                        Dim money As Long = If(size = 8, (CLng(BitConverter.ToInt32(data, 0)) << 32) Or BitConverter.ToUInt32(data, 4), BitConverter.ToInt32(data, 0))
                        Return money / 10000D
                    Case GuidType
                        Return New Guid(data)
                    Case Else
                        Return If(size = 8, BitConverter.ToDouble(data, 0), CDbl(BitConverter.ToSingle(data, 0)))
                End Select
            Case Else
                Throw New NotSupportedException("TDS type 0x" & type.ToString("X2") & " is not served.")
        End Select
    End Function

End Class

''' <summary>Reads the little-endian fields of a TDS message.</summary>
Friend Class TdsReader

    Private ReadOnly _data() As Byte
    Private _position As Integer

    Friend Sub New(ByVal data() As Byte)
        _data = data
    End Sub

    Friend ReadOnly Property Remaining As Integer
        Get
            Return _data.Length - _position
        End Get
    End Property

    ' ALL_HEADERS: their total length comes first and counts itself.
    Friend Sub SkipHeaders()
        _position += BitConverter.ToInt32(_data, _position)
    End Sub

    Friend Function ReadBytes(ByVal count As Integer) As Byte()
        Dim bytes(count - 1) As Byte
        Array.Copy(_data, _position, bytes, 0, count)
        _position += count
        Return bytes
    End Function

    Friend Function ReadByte() As Byte
        _position += 1
        Return _data(_position - 1)
    End Function

    Friend Function ReadUInt16() As Integer
        Return BitConverter.ToUInt16(ReadBytes(2), 0)
    End Function

    Friend Function ReadInt32() As Integer
        Return BitConverter.ToInt32(ReadBytes(4), 0)
    End Function

    Friend Function ReadUnicode(ByVal characters As Integer) As String
        Return Encoding.Unicode.GetString(ReadBytes(characters * 2))
    End Function

    ' PLP: a total length (all ones for NULL), then chunks each with its length, up to an empty one.
    Friend Function ReadPartiallyLengthPrefixed() As Object
        If BitConverter.ToInt64(ReadBytes(8), 0) = -1 Then Return DBNull.Value
        Dim text As New StringBuilder()
        Do
            Dim chunk As Integer = ReadInt32()
            If chunk = 0 Then Exit Do
            text.Append(ReadUnicode(chunk \ 2))
        Loop
        Return text.ToString()
    End Function

End Class

''' <summary>Writes the little-endian fields of a TDS response.</summary>
Friend Class TdsWriter

    Private ReadOnly _data As New MemoryStream()

    Friend Sub WriteByte(ByVal value As Byte)
        _data.WriteByte(value)
    End Sub

    Friend Sub WriteBytes(ByVal value() As Byte)
        _data.Write(value, 0, value.Length)
    End Sub

    Friend Sub WriteUInt16(ByVal value As Integer)
        WriteBytes(BitConverter.GetBytes(CUShort(value And &HFFFF)))
    End Sub

    Friend Sub WriteBigEndian16(ByVal value As Integer)
        WriteByte(CByte(value >> 8))
        WriteByte(CByte(value And &HFF))
    End Sub

    Friend Sub WriteInt32(ByVal value As Integer)
        WriteBytes(BitConverter.GetBytes(value))
    End Sub

    Friend Sub WriteInt64(ByVal value As Long)
        WriteBytes(BitConverter.GetBytes(value))
    End Sub

    Friend Function ToArray() As Byte()
        Return _data.ToArray()
    End Function

End Class
