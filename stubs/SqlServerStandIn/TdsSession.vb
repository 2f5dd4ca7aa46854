' Part of the SQL Server stand-in (see Program.vb): one client connection, answered in the TDS 7.4
' protocol as Microsoft's [MS-TDS] describes it: prelogin without encryption, any SQL login, SQL
' batches and sp_executesql calls, with rows, row counts and errors as SQL Server sends them.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports Microsoft.Data.Sqlite

Public Class TdsSession
    ' packet types
    Private Const SqlBatch As Byte = 1, Rpc As Byte = 3, TabularResult As Byte = 4, Attention As Byte = 6, Login7 As Byte = 16, PreLogin As Byte = 18
    ' DONE status bits
    Private Const DoneMore As UShort = 1, DoneError As UShort = 2, DoneCount As UShort = &H10, DoneAttention As UShort = &H20
    ' SQL_Latin1_General_CP1_CI_AS
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly Day0 As New Date(1900, 1, 1)

    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly database As Database
    Private packetSize As Integer = 4096

    Public Sub New(client As TcpClient, database As Database)
        Me.client = client
        Me.stream = client.GetStream()
        Me.database = database
    End Sub

    Public Sub Run()
        Try
            Using db As SqliteConnection = database.Open()
                Do
                    Dim type As Byte
                    Dim message As Byte() = ReadMessage(type)
                    If message Is Nothing Then Exit Do
                    Select Case type
                        Case PreLogin : Send(PreLoginResponse())
                        Case Login7 : Send(LoginResponse(message))
                        Case SqlBatch : Send(Answer(db, Encoding.Unicode.GetString(message, HeadersLength(message), message.Length - HeadersLength(message)), Nothing))
                        Case Rpc : Send(RpcResponse(db, message))
                        Case Attention : Send(Token(Sub(w) Done(w, &HFD, DoneAttention, 0)))
                    End Select
                Loop
            End Using
        Catch ex As Exception When Not TypeOf ex Is IOException
            Console.Error.WriteLine(ex)
        Catch ex As IOException
        Finally
            client.Close()
        End Try
    End Sub

    ''' <summary>
    ''' One client message, put together from its packets; Nothing when the client has gone.
    ''' </summary>
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim message As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not ReadExactly(header) Then Return Nothing
            type = header(0)
            Dim body((header(2) * 256 + header(3)) - 9) As Byte
            If Not ReadExactly(body) Then Return Nothing
            message.Write(body, 0, body.Length)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray()
    End Function

    Private Function ReadExactly(buffer As Byte()) As Boolean
        Dim done As Integer = 0
        While done < buffer.Length
            Dim count As Integer = stream.Read(buffer, done, buffer.Length - done)
            If count = 0 Then Return False
            done += count
        End While
        Return True
    End Function

    ''' <summary>
    ''' Sends a tabular result in packets of the size agreed at login, the last marked end of message.
    ''' </summary>
    Private Sub Send(payload As Byte())
        Dim offset As Integer = 0
        Dim packetId As Byte = 1
        Do
            Dim length As Integer = Math.Min(packetSize - 8, payload.Length - offset)
            Dim last As Boolean = offset + length = payload.Length
            Dim packet(length + 7) As Byte
            packet(0) = TabularResult
            packet(1) = If(last, CByte(1), CByte(0))
            packet(2) = CByte((length + 8) >> 8)
            packet(3) = CByte((length + 8) And &HFF)
            packet(6) = packetId
            Buffer.BlockCopy(payload, offset, packet, 8, length)
            stream.Write(packet, 0, packet.Length)
            offset += length
            packetId = CByte((packetId + 1) And &HFF)
            If last Then Exit Do
        Loop
    End Sub

    Private Shared Function Token(write As Action(Of BinaryWriter)) As Byte()
        Using buffer As New MemoryStream, w As New BinaryWriter(buffer)
            write(w)
            w.Flush()
            Return buffer.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Version, encryption "not supported" (so no TLS), instance accepted, no MARS.
    ''' </summary>
    Private Shared Function PreLoginResponse() As Byte()
        Dim options As Byte()() = {New Byte() {11, 0, 8, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Return Token(Sub(w)
                         Dim offset As Integer = options.Length * 5 + 1
                         For i As Integer = 0 To options.Length - 1
                             w.Write(CByte(If(i = 3, 4, i)))
                             w.Write(New Byte() {CByte(offset >> 8), CByte(offset And &HFF), 0, CByte(options(i).Length)})
                             offset += options(i).Length
                         Next
                         w.Write(CByte(&HFF))
                         For Each data As Byte() In options
                             w.Write(data)
                         Next
                     End Sub)
    End Function

    ''' <summary>
    ''' Any login is accepted: collation, LOGINACK for TDS 7.4, the client's packet size, DONE.
    ''' </summary>
    Private Function LoginResponse(login As Byte()) As Byte()
        packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(login, 8)))
        Return Token(Sub(w)
                         w.Write(CByte(&HE3))
                         w.Write(CUShort(1 + 1 + Collation.Length + 1))
                         w.Write(CByte(7))
                         w.Write(CByte(Collation.Length))
                         w.Write(Collation)
                         w.Write(CByte(0))
                         Dim name As String = "SQL Server stand-in"
                         w.Write(CByte(&HAD))
                         w.Write(CUShort(1 + 4 + 1 + name.Length * 2 + 4))
                         w.Write(New Byte() {1, &H74, 0, 0, 4})
                         WriteBVarChar(w, name)
                         w.Write(New Byte() {11, 0, 8, 0})
                         Dim size As String = packetSize.ToString()
                         w.Write(CByte(&HE3))
                         w.Write(CUShort(1 + 1 + size.Length * 2 + 1 + size.Length * 2))
                         w.Write(CByte(4))
                         WriteBVarChar(w, size)
                         WriteBVarChar(w, size)
                         Done(w, &HFD, 0, 0)
                     End Sub)
    End Function

    ''' <summary>
    ''' Length of the ALL_HEADERS block that starts a SQL batch or an RPC request.
    ''' </summary>
    Private Shared Function HeadersLength(message As Byte()) As Integer
        Return BitConverter.ToInt32(message, 0)
    End Function

    ''' <summary>
    ''' sp_executesql: the statement, the parameter declarations, then the parameters' values.
    ''' </summary>
    Private Function RpcResponse(db As SqliteConnection, message As Byte()) As Byte()
        Using r As New BinaryReader(New MemoryStream(message, HeadersLength(message), message.Length - HeadersLength(message)))
            Dim nameLength As UShort = r.ReadUInt16()
            Dim procedure As String = If(nameLength = &HFFFF, "#" & r.ReadUInt16(), Encoding.Unicode.GetString(r.ReadBytes(nameLength * 2)))
            r.ReadUInt16()
            ' Only sp_executesql is run here, whether called by name or as procedure id 10; any
            ' other procedure gets error 2812, even where SQL Server would find and run it.
            If procedure <> "#10" AndAlso Not procedure.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Return Token(Sub(w) WriteError(w, 2812, "Could not find stored procedure '" & procedure & "'.", &HFE))
            End If
            Dim statement As String = CStr(ReadParameter(r).Value)
            Dim parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            If r.BaseStream.Position < r.BaseStream.Length Then ReadParameter(r)
            While r.BaseStream.Position < r.BaseStream.Length
                Dim parameter As KeyValuePair(Of String, Object) = ReadParameter(r)
                parameters(parameter.Key) = parameter.Value
            End While
            Return Answer(db, statement, parameters)
        End Using
    End Function

    Private Shared Function ReadParameter(r As BinaryReader) As KeyValuePair(Of String, Object)
        Dim name As String = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
        r.ReadByte()
        Dim type As Byte = r.ReadByte()
        Dim value As Object = DBNull.Value
        Select Case type
            Case &H6D, &H6F ' FLTN (real, float), DATETIMN
                r.ReadByte()
                Dim length As Byte = r.ReadByte()
                If length = 0 Then
                ElseIf type = &H6D Then
                    value = If(length = 4, CDbl(r.ReadSingle()), r.ReadDouble())
                Else
                    value = Day0.AddDays(r.ReadInt32()).AddMilliseconds(Math.Round(r.ReadUInt32() * 10 / 3.0))
                End If
            Case &HE7 ' NVARCHAR
                Dim maxLength As UShort = r.ReadUInt16()
                r.ReadBytes(5)
                Dim bytes As Byte() = If(maxLength = &HFFFF, ReadPartLengthPrefixed(r), ReadShortPrefixed(r))
                If bytes IsNot Nothing Then value = Encoding.Unicode.GetString(bytes)
            Case Else
                ' Only real/float, datetime and nvarchar parameters are read, where SQL Server
                ' also takes int, bit, decimal and others. Any other type raises an IOException,
                ' which Run swallows before closing the connection, so the client sees the
                ' connection drop rather than an error.
                Throw New IOException("parameter type 0x" & type.ToString("X2") & " is not served")
        End Select
        Return New KeyValuePair(Of String, Object)(name, value)
    End Function

    Private Shared Function ReadShortPrefixed(r As BinaryReader) As Byte()
        Dim length As UShort = r.ReadUInt16()
        Return If(length = &HFFFF, Nothing, r.ReadBytes(length))
    End Function

    ''' <summary>
    ''' A (max) value: total length, then chunks until one of length 0.
    ''' </summary>
    Private Shared Function ReadPartLengthPrefixed(r As BinaryReader) As Byte()
        If r.ReadUInt64() = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim value As New MemoryStream
        Do
            Dim length As Integer = r.ReadInt32()
            If length = 0 Then Return value.ToArray()
            value.Write(r.ReadBytes(length), 0, length)
        Loop
    End Function

    ''' <summary>
    ''' Runs the SQL and writes its results; an RPC (parameters not Nothing) ends with its return
    ''' status and DONEPROC. A failing statement ends the batch with a SQL Server error.
    ''' </summary>
    Private Function Answer(db As SqliteConnection, sql As String, parameters As Dictionary(Of String, Object)) As Byte()
        Dim isRpc As Boolean = parameters IsNot Nothing
        Dim results As List(Of StatementResult)
        Try
            results = database.Execute(db, sql, If(parameters, New Dictionary(Of String, Object)))
        Catch ex As SqliteException
            ' Every SQLite failure becomes error 50000 at severity 16 with SQLite's own message,
            ' where SQL Server sends the number and text of the actual error.
            Return Token(Sub(w) WriteError(w, 50000, ex.Message, If(isRpc, &HFE, &HFD)))
        End Try
        Return Token(Sub(w)
                         For i As Integer = 0 To results.Count - 1
                             Dim result As StatementResult = results(i)
                             If result.Columns IsNot Nothing Then WriteRows(w, result)
                             Dim status As UShort = If(result.Count >= 0, DoneCount, 0US) Or If(i < results.Count - 1 OrElse isRpc, DoneMore, 0US)
                             Done(w, If(isRpc, &HFF, &HFD), status, result.Count, result.Columns IsNot Nothing)
                         Next
                         If results.Count = 0 AndAlso Not isRpc Then Done(w, &HFD, 0, 0)
                         If isRpc Then
                             w.Write(CByte(&H79))
                             w.Write(0)
                             Done(w, &HFE, 0, 0)
                         End If
                     End Sub)
    End Function

    Private Shared Sub WriteRows(w As BinaryWriter, result As StatementResult)
        w.Write(CByte(&H81))
        w.Write(CUShort(result.Columns.Length))
        For i As Integer = 0 To result.Columns.Length - 1
            ' Every column goes out with user type 0 and flags 1 (nullable), whatever the table
            ' declares, where SQL Server sends each column's own nullability and other flags.
            w.Write(0UI)
            w.Write(CUShort(1))
            Select Case result.Types(i)
                Case ColumnType.Int : w.Write(New Byte() {&H26, 4})
                Case ColumnType.Real : w.Write(New Byte() {&H6D, 4})
                Case ColumnType.Float : w.Write(New Byte() {&H6D, 8})
                Case ColumnType.DateTime : w.Write(New Byte() {&H6F, 8})
                Case ColumnType.NVarChar
                    w.Write(CByte(&HE7))
                    ' Every text column is described as nvarchar(4000) and its values are cut at
                    ' 8000 bytes, where SQL Server sends an nvarchar(max) value in full.
                    w.Write(CUShort(8000))
                    w.Write(Collation)
            End Select
            WriteBVarChar(w, If(result.Columns(i).Length > 128, result.Columns(i).Substring(0, 128), result.Columns(i)))
        Next
        For Each row As Object() In result.Rows
            w.Write(CByte(&HD1))
            For i As Integer = 0 To row.Length - 1
                Dim value As Object = row(i)
                If TypeOf value Is DBNull Then
                    If result.Types(i) = ColumnType.NVarChar Then w.Write(UShort.MaxValue) Else w.Write(CByte(0))
                    Continue For
                End If
                Select Case result.Types(i)
                    Case ColumnType.Int
                        w.Write(CByte(4))
                        w.Write(CInt(value))
                    Case ColumnType.Real
                        w.Write(CByte(4))
                        w.Write(CSng(value))
                    Case ColumnType.Float
                        w.Write(CByte(8))
                        w.Write(CDbl(value))
                    Case ColumnType.DateTime
                        Dim moment As Date = Database.ToDate(value)
                        w.Write(CByte(8))
                        w.Write(CInt((moment.Date - Day0).TotalDays))
                        w.Write(CUInt(Math.Round(moment.TimeOfDay.TotalMilliseconds * 0.3)))
                    Case ColumnType.NVarChar
                        Dim bytes As Byte() = Encoding.Unicode.GetBytes(CStr(value))
                        w.Write(CUShort(Math.Min(bytes.Length, 8000)))
                        w.Write(bytes, 0, Math.Min(bytes.Length, 8000))
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' DONE (&amp;HFD), DONEPROC (&amp;HFE) or DONEINPROC (&amp;HFF); a count after a select is not
    ''' added to the rows affected.
    ''' </summary>
    Private Shared Sub Done(w As BinaryWriter, token As Byte, status As UShort, count As Long, Optional isSelect As Boolean = False)
        w.Write(token)
        w.Write(status)
        w.Write(CUShort(If(isSelect, &HC1, 0)))
        w.Write(Math.Max(count, 0L))
    End Sub

    Private Shared Sub WriteError(w As BinaryWriter, number As Integer, message As String, doneToken As Byte)
        Dim server As String = "localhost"
        w.Write(CByte(&HAA))
        w.Write(CUShort(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4))
        w.Write(number)
        w.Write(CByte(1))
        w.Write(CByte(16))
        w.Write(CUShort(message.Length))
        w.Write(Encoding.Unicode.GetBytes(message))
        WriteBVarChar(w, server)
        w.Write(CByte(0))
        w.Write(1)
        Done(w, doneToken, DoneError, 0)
    End Sub

    Private Shared Sub WriteBVarChar(w As BinaryWriter, text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub
End Class
