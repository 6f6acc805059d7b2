' Stand-in for Microsoft SQL Server, which can't be had here. It listens on 127.0.0.1:1433,
' speaks the part of TDS that Mono's SqlClient uses for the fee forms (../shared/TDS.md), and
' runs each statement with its parameters on SQLite, in the database file named on its command
' line; Superior.sql makes the tables when that file is new.
' Start: dotnet run --project stubs -- superior.db
Module SqlServer

    Private Const PacketSize As Integer = 4096
    Private Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}
    Private DatabaseFile As String

    Sub Main(ByVal args() As String)
        DatabaseFile = args(0)
        Dim isNew As Boolean = Not File.Exists(DatabaseFile)
        Using db As SqliteConnection = Open()
            If isNew Then
                Dim schema As SqliteCommand = db.CreateCommand()
                schema.CommandText = File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "Superior.sql"))
                schema.ExecuteNonQuery()
            End If
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, 1433)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:1433")
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Threading.Thread(Sub() Serve(client))
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

    Private Function Open() As SqliteConnection
        Dim db As New SqliteConnection("Data Source=" & DatabaseFile)
        db.Open()
        Return db
    End Function

    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Using db As SqliteConnection = Open()
                Try
                    Do
                        Dim type As Byte
                        Dim message() As Byte = ReadMessage(stream, type)
                        If message Is Nothing Then Exit Do
                        ' A message of any other type, such as an attention (cancel), gets no
                        ' reply in this stub, while SQL Server answers an attention with a done
                        ' token.
                        Select Case type
                            Case &H12
                                Send(stream, Prelogin())
                            Case &H10
                                ' Every login is acknowledged without looking at its user name or
                                ' password, unlike SQL Server, which answers a failed login with
                                ' an error and ends the connection.
                                Send(stream, LoginAck())
                            Case &H1
                                Dim headers As Integer = BitConverter.ToInt32(message, 0)
                                Send(stream, Execute(db, Encoding.Unicode.GetString(message, headers, message.Length - headers), New List(Of SqliteParameter), False))
                            Case &H3
                                Dim parameters As New List(Of SqliteParameter)
                                Dim sql As String = ReadRpc(message, parameters)
                                Send(stream, Execute(db, sql, parameters, True))
                        End Select
                    Loop
                Catch ex As IOException
                End Try
            End Using
        End Using
    End Sub

    ' Joins the packets of one message; Nothing when the client has gone.
    Private Function ReadMessage(ByVal stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not Fill(stream, header) Then Return Nothing
            type = header(0)
            Dim payload(header(2) * 256 + header(3) - 9) As Byte
            If Not Fill(stream, payload) Then Return Nothing
            message.Write(payload, 0, payload.Length)
            If (header(1) And 1) = 1 Then Return message.ToArray()
        Loop
    End Function

    Private Function Fill(ByVal stream As Stream, ByVal buffer() As Byte) As Boolean
        Dim done As Integer = 0
        While done < buffer.Length
            Dim n As Integer = stream.Read(buffer, done, buffer.Length - done)
            If n = 0 Then Return False
            done += n
        End While
        Return True
    End Function

    Private Sub Send(ByVal stream As Stream, ByVal message() As Byte)
        Dim offset As Integer = 0
        Dim id As Byte = 1
        Do
            Dim size As Integer = Math.Min(PacketSize - 8, message.Length - offset)
            Dim last As Boolean = offset + size = message.Length
            Dim total As Integer = size + 8
            stream.Write(New Byte() {4, If(last, CByte(1), CByte(0)), CByte(total >> 8), CByte(total And &HFF), 0, 0, id, 0}, 0, 8)
            stream.Write(message, offset, size)
            offset += size
            id = CByte((id + 1) And &HFF)
            If last Then Exit Do
        Loop
    End Sub

    Private Function Prelogin() As Byte()
        ' Option rows (token, offset, length; big-endian), then VERSION, ENCRYPTION (not supported),
        ' INSTOPT, THREADID (empty) and MARS.
        Return New Byte() {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, &HFF,
                           16, 0, 0, 0, 0, 0, 2, 0, 0}
    End Function

    Private Function LoginAck() As Byte()
        Dim answer As New MemoryStream
        Dim w As New BinaryWriter(answer)
        Dim database As New MemoryStream
        Dim d As New BinaryWriter(database)
        d.Write(CByte(1))
        BVarChar(d, "Superior")
        BVarChar(d, "master")
        Token(w, &HE3, database.ToArray())
        Dim change As New MemoryStream
        change.WriteByte(7)
        change.WriteByte(5)
        change.Write(Collation, 0, 5)
        change.WriteByte(0)
        Token(w, &HE3, change.ToArray())
        Dim ack As New MemoryStream
        Dim a As New BinaryWriter(ack)
        a.Write(New Byte() {1, &H74, 0, 0, 4})
        BVarChar(a, "SQL Server stand-in")
        a.Write(New Byte() {16, 0, 0, 0})
        Token(w, &HAD, ack.ToArray())
        Dim size As New MemoryStream
        Dim s As New BinaryWriter(size)
        s.Write(CByte(4))
        ' The packet size is always reported as 4096, whatever size the login asked for, unlike
        ' SQL Server, which grants the client's requested size within its limits.
        BVarChar(s, PacketSize.ToString())
        BVarChar(s, PacketSize.ToString())
        Token(w, &HE3, size.ToArray())
        Done(w, &HFD, 0, 0)
        Return answer.ToArray()
    End Function

    Private Sub Token(ByVal w As BinaryWriter, ByVal type As Byte, ByVal data() As Byte)
        w.Write(type)
        w.Write(CUShort(data.Length))
        w.Write(data)
    End Sub

    Private Sub BVarChar(ByVal w As BinaryWriter, ByVal text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    Private Sub Done(ByVal w As BinaryWriter, ByVal type As Byte, ByVal status As UShort, ByVal count As Long)
        w.Write(type)
        w.Write(status)
        w.Write(CUShort(0))
        w.Write(count)
    End Sub

    ' sp_executesql: the statement, the declarations, then one value for each parameter.
    Private Function ReadRpc(ByVal message() As Byte, ByVal parameters As List(Of SqliteParameter)) As String
        Dim r As New BinaryReader(New MemoryStream(message))
        r.BaseStream.Position = r.ReadInt32()
        r.ReadBytes(6)
        Dim sql As String = Nothing
        Dim index As Integer = 0
        While r.BaseStream.Position < message.Length
            Dim name As String = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
            r.ReadByte()
            Dim value As Object = ReadValue(r)
            If index = 0 Then
                ' The second value, the parameter declarations, is read and dropped, so each
                ' parameter keeps the type it was sent with; SQL Server converts each value to its
                ' declared type.
                sql = value
            ElseIf index > 1 Then
                parameters.Add(New SqliteParameter(name, If(value, DBNull.Value)))
            End If
            index += 1
        End While
        Return sql
    End Function

    Private Function ReadValue(ByVal r As BinaryReader) As Object
        Dim type As Byte = r.ReadByte()
        Select Case type
            Case &HE7
                r.ReadBytes(7)
                Dim length As UShort = r.ReadUInt16()
                If length = &HFFFF Then Return Nothing
                Return Encoding.Unicode.GetString(r.ReadBytes(length))
            Case &H6A, &H6C
                r.ReadBytes(2)
                Dim scale As Integer = r.ReadByte()
                Dim length As Integer = r.ReadByte()
                If length = 0 Then Return Nothing
                Dim positive As Boolean = r.ReadByte() = 1
                Dim digits() As Byte = r.ReadBytes(length - 1)
                Dim unscaled As New Numerics.BigInteger(digits, isUnsigned:=True)
                If Not positive Then unscaled = -unscaled
                If scale = 0 Then Return CLng(unscaled)
                Return CDbl(unscaled) / Math.Pow(10, scale)
            Case &H26
                r.ReadByte()
                Select Case r.ReadByte()
                    Case 0 : Return Nothing
                    Case 1 : Return CLng(r.ReadByte())
                    Case 2 : Return CLng(r.ReadInt16())
                    Case 4 : Return CLng(r.ReadInt32())
                    Case Else : Return r.ReadInt64()
                End Select
        End Select
        Throw New NotSupportedException("parameter type " & type)
    End Function

    ' Runs one statement and answers with its rows, or its count of changed rows, or its error.
    Private Function Execute(ByVal db As SqliteConnection, ByVal sql As String, ByVal parameters As List(Of SqliteParameter), ByVal rpc As Boolean) As Byte()
        Dim answer As New MemoryStream
        Dim w As New BinaryWriter(answer)
        Dim status As UShort = &H10
        Dim count As Long = 0
        Try
            Dim command As SqliteCommand = db.CreateCommand()
            command.CommandText = sql
            command.Parameters.AddRange(parameters)
            Using reader As SqliteDataReader = command.ExecuteReader()
                If reader.FieldCount = 0 Then
                    count = reader.RecordsAffected
                Else
                    Dim rows As New List(Of Object())
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        reader.GetValues(row)
                        rows.Add(row)
                    End While
                    WriteRows(w, reader, rows)
                    count = rows.Count
                End If
            End Using
        Catch ex As SqliteException
            answer.SetLength(0)
            Dim e As New MemoryStream
            Dim ew As New BinaryWriter(e)
            ' Every SQLite error goes out as message number 50000, state 1, class 16, with
            ' SQLite's own text, unlike SQL Server, which sends each error's own number and text.
            ew.Write(50000)
            ew.Write(New Byte() {1, 16})
            ew.Write(CUShort(ex.Message.Length))
            ew.Write(Encoding.Unicode.GetBytes(ex.Message))
            BVarChar(ew, "localhost")
            BVarChar(ew, "")
            ew.Write(1)
            Token(w, &HAA, e.ToArray())
            status = 2
        End Try
        If rpc Then
            Done(w, &HFF, status, count)
            w.Write(CByte(&H79))
            w.Write(0)
            Done(w, &HFE, 0, 0)
        Else
            Done(w, &HFD, status, count)
        End If
        Return answer.ToArray()
    End Function

    ' A column goes as bigint when it holds only integers, as float when only numbers, else as text.
    Private Sub WriteRows(ByVal w As BinaryWriter, ByVal reader As SqliteDataReader, ByVal rows As List(Of Object()))
        ' Column types come from the values in the rows, not from the table, and are only ever
        ' bigint, float or nvarchar; with no rows or only nulls a column goes as bigint, whereas
        ' SQL Server reports each column's declared type.
        Dim types(reader.FieldCount - 1) As Byte
        w.Write(CByte(&H81))
        w.Write(CUShort(reader.FieldCount))
        For i As Integer = 0 To reader.FieldCount - 1
            types(i) = &H26
            For Each row As Object() In rows
                If TypeOf row(i) Is String OrElse TypeOf row(i) Is Byte() Then
                    types(i) = &HE7
                ElseIf TypeOf row(i) Is Double AndAlso types(i) = &H26 Then
                    types(i) = &H6D
                End If
            Next
            w.Write(0)
            w.Write(CUShort(1))
            w.Write(types(i))
            If types(i) = &HE7 Then
                w.Write(CUShort(8000))
                w.Write(Collation)
            Else
                w.Write(CByte(8))
            End If
            BVarChar(w, reader.GetName(i))
        Next
        For Each row As Object() In rows
            w.Write(CByte(&HD1))
            For i As Integer = 0 To row.Length - 1
                If row(i) Is DBNull.Value Then
                    If types(i) = &HE7 Then w.Write(CUShort(&HFFFF)) Else w.Write(CByte(0))
                ElseIf types(i) = &HE7 Then
                    Dim text() As Byte = Encoding.Unicode.GetBytes(Convert.ToString(row(i), Globalization.CultureInfo.InvariantCulture))
                    w.Write(CUShort(text.Length))
                    w.Write(text)
                Else
                    w.Write(CByte(8))
                    If types(i) = &H26 Then w.Write(CLng(row(i))) Else w.Write(CDbl(row(i)))
                End If
            Next
        Next
    End Sub

End Module
