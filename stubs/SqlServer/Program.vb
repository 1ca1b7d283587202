' Stand-in for MS SQL Server, which cannot be had here. It listens on 127.0.0.1, speaks the part
' of TDS that the program's SqlClient under Mono sends (PRELOGIN, LOGIN7, SQL batch and RPC
' sp_executesql) and hands the work on to PostgreSQL through Npgsql: each login opens a PostgreSQL
' connection with the login's user, password and database, and each statement runs there. No
' encryption, no MARS, no other procedures.
' Usage: dotnet SqlServer.dll PORT "Host=127.0.0.1;Port=5433"
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Npgsql

''' <summary>
''' Accepts loopback connections without end and serves each one on a background thread through
''' TdsSession, whose PostgreSQL connection lasts as long as the client's socket. Unlike SQL Server,
''' every reply is built from the few fixed token shapes below.
''' </summary>
Module Program
    Sub Main(args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine($"MS SQL Server stand-in on 127.0.0.1,{args(0)} for PostgreSQL at {args(1)}")
        Do
            Dim session As New TdsSession(listener.AcceptTcpClient(), args(1))
            Dim worker As New Thread(AddressOf session.Run) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub
End Module

''' <summary>One client connection: reads TDS messages and answers each one.</summary>
Friend Class TdsSession
    Private Const PacketSize As Integer = 4096
    ' LCID 0x0409, case-insensitive, sort id 52: the collation the server reports and gives text.
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Const DoneFinal As UShort = 0, DoneMore As UShort = 1, DoneError As UShort = 2, DoneCount As UShort = &H10

    Private ReadOnly Client As TcpClient
    Private ReadOnly Stream As NetworkStream
    Private ReadOnly PostgreSql As String
    Private Connection As NpgsqlConnection

    Public Sub New(client As TcpClient, postgreSql As String)
        Me.Client = client
        Stream = client.GetStream()
        Me.PostgreSql = postgreSql
    End Sub

    Public Sub Run()
        Try
            Dim type As Byte
            Dim message = ReadMessage(type)
            While message IsNot Nothing
                Select Case type
                    Case &H12 ' PRELOGIN
                        Send(PreLoginReply())
                    Case &H10 ' LOGIN7
                        If Not Login(message) Then Exit While
                    Case &H1 ' SQL batch, after its ALL_HEADERS
                        Dim start = BitConverter.ToInt32(message, 0)
                        Send(Execute(Encoding.Unicode.GetString(message, start, message.Length - start), {}, False))
                    Case &H3 ' RPC
                        Send(ExecuteRpc(message))
                    Case Else
                        ' SQL Server answers an attention message (type 6) with a DONE carrying
                        ' the attention bit; here it gets error 50000, like any type not listed.
                        Send(Tokens(Sub(w) WriteError(w, 50000, $"TDS message type {type} is not served by the stand-in"), Sub(w) WriteDone(w, &HFD, DoneError, 0)))
                End Select
                message = ReadMessage(type)
            End While
        Catch ex As IOException
        Finally
            Connection?.Dispose()
            Client.Close()
        End Try
    End Sub

    ''' <summary>Reads the packets of one message; Nothing when the client has gone.</summary>
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim body As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadFully(header) Then Return Nothing
            type = header(0)
            Dim data((CInt(header(2)) << 8 Or header(3)) - 9) As Byte
            If Not ReadFully(data) Then Return Nothing
            body.Write(data, 0, data.Length)
        Loop Until (header(1) And 1) = 1
        Return body.ToArray()
    End Function

    Private Function ReadFully(buffer As Byte()) As Boolean
        Dim done = 0
        While done < buffer.Length
            Dim n = Stream.Read(buffer, done, buffer.Length - done)
            If n = 0 Then Return False
            done += n
        End While
        Return True
    End Function

    ''' <summary>Sends a reply as tabular-result packets.</summary>
    Private Sub Send(reply As Byte())
        Dim offset = 0
        Dim packetId As Byte = 1
        Do
            Dim size = Math.Min(PacketSize - 8, reply.Length - offset)
            Dim packet(size + 7) As Byte
            packet(0) = 4
            packet(1) = If(offset + size = reply.Length, 1, 0)
            packet(2) = (size + 8) >> 8
            packet(3) = (size + 8) And &HFF
            packet(6) = packetId
            Array.Copy(reply, offset, packet, 8, size)
            Stream.Write(packet, 0, packet.Length)
            offset += size
            packetId = CByte((packetId + 1) And &HFF)
        Loop While offset < reply.Length
    End Sub

    ''' <summary>VERSION, ENCRYPTION (not supported, so the login comes in clear), INSTOPT and MARS
    ''' (off), each as token, offset and length, then their data.</summary>
    Private Shared Function PreLoginReply() As Byte()
        Return {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF,
                11, 0, 0, 0, 0, 0, 2, 0, 0}
    End Function

    Private Function Login(message As Byte()) As Boolean
        Dim field = Function(at As Integer) Encoding.Unicode.GetString(message, BitConverter.ToUInt16(message, at), 2 * BitConverter.ToUInt16(message, at + 2))
        Dim user = field(40)
        ' The password is sent with each byte's halves swapped and XORed with 0xA5.
        Dim scrambled = message.Skip(BitConverter.ToUInt16(message, 44)).Take(2 * BitConverter.ToUInt16(message, 46))
        Dim password = Encoding.Unicode.GetString(scrambled.Select(Function(b) CByte(Unscramble(b))).ToArray())
        Dim builder As New NpgsqlConnectionStringBuilder(PostgreSql) With {
            .Username = user, .Password = password, .Database = field(68), .Pooling = False}
        Try
            Connection = New NpgsqlConnection(builder.ConnectionString)
            Connection.Open()
        Catch ex As Exception
            ' SQL Server reports error 18456 at severity 14, and the client sees only the user
            ' name in its text; here the severity is the 16 written by WriteError and the
            ' PostgreSQL reason is appended.
            Send(Tokens(Sub(w) WriteError(w, 18456, $"Login failed for user '{user}'. {ex.Message}"), Sub(w) WriteDone(w, &HFD, DoneError, 0)))
            Return False
        End Try
        Send(Tokens(
            Sub(w) WriteToken(w, &HE3, Sub(b)
                                           b.Write(CByte(7))
                                           b.Write(CByte(Collation.Length))
                                           b.Write(Collation)
                                           b.Write(CByte(0))
                                       End Sub),
            Sub(w) WriteToken(w, &HAD, Sub(b)
                                           b.Write(CByte(1))
                                           b.Write(New Byte() {&H74, 0, 0, 4})
                                           WriteBVarChar(b, "ReplaceDB SQL Server stand-in")
                                           b.Write(New Byte() {11, 0, 0, 0})
                                       End Sub),
            Sub(w) WriteDone(w, &HFD, DoneFinal, 0)))
        Return True
    End Function

    Private Shared Function Unscramble(b As Integer) As Integer
        b = b Xor &HA5
        Return ((b << 4) Or (b >> 4)) And &HFF
    End Function

    ''' <summary>sp_executesql: the statement, the declarations, then the values by name.</summary>
    Private Function ExecuteRpc(message As Byte()) As Byte()
        Dim pos = BitConverter.ToInt32(message, 0)
        Dim nameLength = BitConverter.ToUInt16(message, pos)
        Dim procId = If(nameLength = &HFFFF, BitConverter.ToUInt16(message, pos + 2), 0)
        If procId <> 10 Then
            Return Tokens(Sub(w) WriteError(w, 2812, "Only sp_executesql is served by the stand-in"), Sub(w) WriteDone(w, &HFE, DoneError, 0))
        End If
        pos += 6
        Dim values As New List(Of NpgsqlParameter)
        While pos < message.Length
            Dim name = Encoding.Unicode.GetString(message, pos + 1, 2 * message(pos))
            pos += 1 + 2 * message(pos) + 1
            Dim type = message(pos)
            Dim value As Object
            Select Case type
                Case &H26 ' INTN: maximum length, then the value's length and little-endian bytes
                    Dim length = message(pos + 2)
                    Select Case length
                        Case 0 : value = DBNull.Value
                        Case 1 : value = message(pos + 3)
                        Case 2 : value = BitConverter.ToInt16(message, pos + 3)
                        Case 4 : value = BitConverter.ToInt32(message, pos + 3)
                        Case Else : value = BitConverter.ToInt64(message, pos + 3)
                    End Select
                    pos += 3 + length
                Case &HE7 ' NVARCHAR: maximum length, collation, then the value's length and text
                    Dim length = BitConverter.ToUInt16(message, pos + 8)
                    value = If(length = &HFFFF, DBNull.Value, CObj(Encoding.Unicode.GetString(message, pos + 10, length)))
                    pos += 10 + If(length = &HFFFF, 0, length)
                ' Parameters of any type other than INTN and NVARCHAR are refused, where SQL
                ' Server takes every TDS data type.
                Case Else
                    Return Tokens(Sub(w) WriteError(w, 8016, $"Parameter {name} has TDS type {type}, which the stand-in does not take"), Sub(w) WriteDone(w, &HFE, DoneError, 0))
            End Select
            values.Add(New NpgsqlParameter(name, value))
        End While
        Return Execute(CStr(values(0).Value), values.Skip(2).ToArray(), True)
    End Function

    ''' <summary>Runs the SQL on PostgreSQL: each result set as COLMETADATA and ROW tokens, row counts
    ''' in DONE (DONEINPROC inside an RPC), and a PostgreSQL error as an ERROR token.</summary>
    Private Function Execute(sql As String, parameters As NpgsqlParameter(), rpc As Boolean) As Byte()
        Dim done As Byte = If(rpc, &HFF, &HFD)
        Dim reply As New MemoryStream()
        Dim w As New BinaryWriter(reply, Encoding.Unicode)
        Try
            Using cmd As New NpgsqlCommand(sql, Connection)
                cmd.Parameters.AddRange(parameters)
                Using reader = cmd.ExecuteReader()
                    Dim results = 0
                    Do
                        If reader.FieldCount > 0 Then
                            WriteRows(w, reader, done)
                            results += 1
                        End If
                    Loop While reader.NextResult()
                    If results = 0 Then WriteDone(w, done, DoneCount Or DoneMore, reader.RecordsAffected)
                End Using
            End Using
        Catch ex As NpgsqlException
            ' Every PostgreSQL error comes back as number 50000 at severity 16, whatever number
            ' SQL Server itself would have raised.
            Return Tokens(Sub(t) WriteError(t, 50000, ex.Message), Sub(t) WriteDone(t, If(rpc, &HFE, &HFD), DoneError, 0))
        End Try
        If rpc Then
            w.Write(CByte(&H79))
            w.Write(0)
            WriteDone(w, &HFE, DoneFinal, 0)
        Else
            WriteDone(w, &HFD, DoneFinal, 0)
        End If
        Return reply.ToArray()
    End Function

    ''' <summary>Integer columns go as BIGINT, all others as NVARCHAR text; NULL as NULL.</summary>
    Private Shared Sub WriteRows(w As BinaryWriter, reader As NpgsqlDataReader, done As Byte)
        ' SQL Server describes each column by its own type; here a smallint, int or bigint column
        ' goes out as nullable BIGINT, and every other type, dates and decimals included, goes out
        ' as NVARCHAR(4000) text.
        Dim isInteger = Enumerable.Range(0, reader.FieldCount).Select(Function(i) {GetType(Short), GetType(Integer), GetType(Long)}.Contains(reader.GetFieldType(i))).ToArray()
        w.Write(CByte(&H81))
        w.Write(CUShort(reader.FieldCount))
        For i = 0 To reader.FieldCount - 1
            w.Write(0UI)
            w.Write(CUShort(1))
            If isInteger(i) Then
                w.Write(New Byte() {&H26, 8})
            Else
                w.Write(CByte(&HE7))
                w.Write(CUShort(8000))
                w.Write(Collation)
            End If
            WriteBVarChar(w, reader.GetName(i))
        Next
        Dim rows = 0L
        While reader.Read()
            w.Write(CByte(&HD1))
            For i = 0 To reader.FieldCount - 1
                Dim null = reader.IsDBNull(i)
                If isInteger(i) Then
                    w.Write(CByte(If(null, 0, 8)))
                    If Not null Then w.Write(Convert.ToInt64(reader.GetValue(i)))
                ElseIf null Then
                    w.Write(UShort.MaxValue)
                Else
                    Dim text = Encoding.Unicode.GetBytes(reader.GetValue(i).ToString())
                    ' Text beyond 8000 bytes is cut off, where SQL Server sends the whole value of
                    ' a max-length column.
                    w.Write(CUShort(Math.Min(text.Length, 8000)))
                    w.Write(text, 0, Math.Min(text.Length, 8000))
                End If
            Next
            rows += 1
        End While
        WriteDone(w, done, DoneCount Or DoneMore, rows, &HC1)
    End Sub

    Private Shared Function Tokens(ParamArray writers As Action(Of BinaryWriter)()) As Byte()
        Dim reply As New MemoryStream()
        Dim w As New BinaryWriter(reply, Encoding.Unicode)
        For Each writer In writers
            writer(w)
        Next
        Return reply.ToArray()
    End Function

    ''' <summary>A token whose body follows its two-byte length.</summary>
    Private Shared Sub WriteToken(w As BinaryWriter, token As Byte, body As Action(Of BinaryWriter))
        Dim data As New MemoryStream()
        body(New BinaryWriter(data, Encoding.Unicode))
        w.Write(token)
        w.Write(CUShort(data.Length))
        w.Write(data.ToArray())
    End Sub

    Private Shared Sub WriteError(w As BinaryWriter, number As Integer, text As String)
        WriteToken(w, &HAA, Sub(b)
                                b.Write(number)
                                b.Write(CByte(1))
                                b.Write(CByte(16))
                                b.Write(CUShort(text.Length))
                                b.Write(Encoding.Unicode.GetBytes(text))
                                WriteBVarChar(b, "127.0.0.1")
                                WriteBVarChar(b, "")
                                b.Write(1)
                            End Sub)
    End Sub

    Private Shared Sub WriteDone(w As BinaryWriter, token As Byte, status As UShort, count As Long, Optional command As UShort = 0)
        w.Write(token)
        w.Write(status)
        w.Write(command)
        w.Write(count)
    End Sub

    Private Shared Sub WriteBVarChar(w As BinaryWriter, text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub
End Class
