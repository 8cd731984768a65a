' Stand-in for Microsoft SQL Server, for running and testing OBSABEX on a machine without one.
' It listens on 127.0.0.1 (port 1433, or the port given after the data folder), speaks the part of
' TDS 7.4 that Mono's SqlClient uses (PRELOGIN without encryption, LOGIN7, SQL batch, RPC
' sp_executesql with nvarchar parameters, ATTENTION) and runs every statement in SQLite: the
' database that a login names is the file <name>.db in the data folder, attached again as dbo.
Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports Mono.Data.Sqlite

Module SqlServerStandIn

    Private dataFolder As String
    ' Latin1_General_CI_AS; the client sends it back with every nvarchar parameter.
    Private ReadOnly collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Sub Main(ByVal args As String())
        dataFolder = args(0)
        SqliteFunction.RegisterFunction(GetType(CharIndex))
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 1, CInt(args(1)), 1433))
        listener.Start()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Threading.Thread(Sub() Serve(client))
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Dim db As SqliteConnection = Nothing
        Try
            Using stream As NetworkStream = client.GetStream()
                Do
                    Dim type As Byte
                    Dim message As Byte() = ReadMessage(stream, type)
                    If message Is Nothing Then Exit Do
                    Dim reply As New MemoryStream
                    Dim w As New BinaryWriter(reply)
                    Try
                        Select Case type
                            Case &H12 : PreLogin(w)
                            Case &H10 : db = Login(message, w)
                            Case &H1 : Run(db, Batch(message), Nothing, w, &HFD)
                            Case &H3 : Rpc(db, message, w)
                            Case &H6 : Done(w, &HFD, &H20, 0)
                        End Select
                    Catch ex As Exception
                        ErrorToken(w, ex.Message)
                        Done(w, If(type = &H3, &HFE, &HFD), &H2, 0)
                    End Try
                    Send(stream, reply.ToArray())
                Loop
            End Using
        Catch ex As IOException
            ' The client went away.
        End Try
        If db IsNot Nothing Then db.Dispose()
        client.Close()
    End Sub

    ' A message is one or more packets of the same type; the last one has status bit 1 (EOM).
    Private Function ReadMessage(ByVal stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream
        Do
            Dim header As Byte() = ReadExactly(stream, 8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            Dim body As Byte() = ReadExactly(stream, header(2) * 256 + header(3) - 8)
            If body Is Nothing Then Return Nothing
            message.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Return message.ToArray()
        Loop
    End Function

    Private Function ReadExactly(ByVal stream As Stream, ByVal count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim filled As Integer = 0
        While filled < count
            Dim n As Integer = stream.Read(buffer, filled, count - filled)
            If n = 0 Then Return Nothing
            filled += n
        End While
        Return buffer
    End Function

    ' Tabular result packets (type 4) of at most 4096 bytes.
    Private Sub Send(ByVal stream As Stream, ByVal data As Byte())
        Dim offset As Integer = 0
        Dim packetId As Byte = 1
        Do
            Dim size As Integer = Math.Min(4088, data.Length - offset)
            Dim last As Boolean = offset + size = data.Length
            Dim length As Integer = size + 8
            stream.Write(New Byte() {&H4, If(last, 1, 0), CByte(length \ 256), CByte(length Mod 256), 0, 0, packetId, 0}, 0, 8)
            stream.Write(data, offset, size)
            offset += size
            packetId = CByte((packetId + 1) Mod 256)
            If last Then Exit Do
        Loop
    End Sub

    ' Options VERSION, ENCRYPTION (2: not supported), INSTOPT and MARS, then their data.
    Private Sub PreLogin(ByVal w As BinaryWriter)
        w.Write(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF})
        w.Write(New Byte() {12, 0, 0, 0, 0, 0, 2, 0, 0})
    End Sub

    Private Function Login(ByVal message As Byte(), ByVal w As BinaryWriter) As SqliteConnection
        ' SQL Server checks the login's user name and password and refuses a wrong one; this stub
        ' reads neither, and it fails only when no file exists for the database name.
        Dim name As String = Encoding.Unicode.GetString(message, BitConverter.ToUInt16(message, 68), BitConverter.ToUInt16(message, 70) * 2)
        Dim file As String = Path.Combine(dataFolder, name & ".db")
        Dim db As New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
        db.Open()
        Using attach As New SqliteCommand("ATTACH DATABASE @file AS dbo", db)
            attach.Parameters.AddWithValue("@file", file)
            attach.ExecuteNonQuery()
        End Using
        Token(w, &HE3, Concat(New Byte() {1}, BVarchar(name), BVarchar("")))
        Token(w, &HE3, Concat(New Byte() {7, 5}, collation, New Byte() {0}))
        Token(w, &HAD, Concat(New Byte() {1, &H74, 0, 0, 4}, BVarchar("SqlServerStandIn"), New Byte() {12, 0, 0, 0}))
        Done(w, &HFD, 0, 0)
        Return db
    End Function

    ' ALL_HEADERS, then the statement text.
    Private Function Batch(ByVal message As Byte()) As String
        Dim headers As Integer = BitConverter.ToInt32(message, 0)
        Return Encoding.Unicode.GetString(message, headers, message.Length - headers)
    End Function

    ' sp_executesql: @stmt, the parameter declarations, then the parameters themselves.
    Private Sub Rpc(ByVal db As SqliteConnection, ByVal message As Byte(), ByVal w As BinaryWriter)
        Dim r As New BinaryReader(New MemoryStream(message))
        r.ReadBytes(r.ReadInt32() - 4)
        Dim nameLength As Integer = r.ReadUInt16()
        Dim proc As String = If(nameLength = &HFFFF, r.ReadUInt16().ToString(), Encoding.Unicode.GetString(r.ReadBytes(nameLength * 2)))
        If proc <> "10" AndAlso String.Compare(proc, "sp_executesql", True) <> 0 Then Throw New NotSupportedException("Only sp_executesql is supported, not " & proc)
        r.ReadUInt16()
        Dim values As New List(Of Object)
        Dim names As New List(Of String)
        While r.BaseStream.Position < message.Length
            names.Add(Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2)))
            r.ReadByte()
            Dim type As Byte = r.ReadByte()
            If type <> &HE7 Then Throw New NotSupportedException("Parameter type 0x" & Hex(type) & " is not supported")
            Dim maxLength As Integer = r.ReadUInt16()
            r.ReadBytes(5)
            values.Add(If(maxLength = &HFFFF, ReadPlp(r), ReadUSVarchar(r)))
        End While
        Dim parameters As New List(Of SqliteParameter)
        For i As Integer = 2 To values.Count - 1
            parameters.Add(New SqliteParameter(names(i), values(i)))
        Next
        Run(db, CStr(values(0)), parameters, w, &HFF)
        Done(w, &HFE, 0, 0)
    End Sub

    Private Function ReadUSVarchar(ByVal r As BinaryReader) As Object
        Dim length As Integer = r.ReadUInt16()
        If length = &HFFFF Then Return DBNull.Value
        Return Encoding.Unicode.GetString(r.ReadBytes(length))
    End Function

    ' Partially length-prefixed: total length (all ones for NULL), then chunks up to one of length 0.
    Private Function ReadPlp(ByVal r As BinaryReader) As Object
        If r.ReadUInt64() = UInt64.MaxValue Then Return DBNull.Value
        Dim text As New MemoryStream
        Do
            Dim chunk As Integer = r.ReadInt32()
            If chunk = 0 Then Exit Do
            text.Write(r.ReadBytes(chunk), 0, chunk)
        Loop
        Return Encoding.Unicode.GetString(text.ToArray())
    End Function

    ' Runs the statements; each that returns columns becomes a result set, and DONE counts the rows.
    Private Sub Run(ByVal db As SqliteConnection, ByVal sql As String, ByVal parameters As List(Of SqliteParameter), ByVal w As BinaryWriter, ByVal doneToken As Byte)
        ' Statements reach SQLite unchanged, so unlike SQL Server only SQLite's syntax and
        ' functions work here, plus the CHARINDEX below.
        Using command As New SqliteCommand(sql, db)
            If parameters IsNot Nothing Then command.Parameters.AddRange(parameters.ToArray())
            Using reader As SqliteDataReader = command.ExecuteReader()
                Do
                    If reader.FieldCount > 0 Then ResultSet(reader, w, doneToken)
                Loop While reader.NextResult()
                Dim status As Integer = If(doneToken = &HFF, 1, 0) Or If(reader.RecordsAffected >= 0, &H10, 0)
                Done(w, doneToken, status, Math.Max(reader.RecordsAffected, 0))
            End Using
        End Using
    End Sub

    ' Each column is sent as the widest kind among its values: bigint, float, nvarchar(max) or varbinary(max).
    Private Sub ResultSet(ByVal reader As SqliteDataReader, ByVal w As BinaryWriter, ByVal doneToken As Byte)
        ' SQL Server describes each column by its declared type, even when no row comes back; here
        ' the type comes from the values read, so a column with no rows or only NULLs is sent as
        ' nvarchar(max).
        Dim rows As New List(Of Object())
        Dim kinds(reader.FieldCount - 1) As Integer
        While reader.Read()
            Dim row(reader.FieldCount - 1) As Object
            reader.GetValues(row)
            For i As Integer = 0 To row.Length - 1
                kinds(i) = Math.Max(kinds(i), Kind(row(i)))
            Next
            rows.Add(row)
        End While
        w.Write(CByte(&H81))
        w.Write(CUShort(kinds.Length))
        For i As Integer = 0 To kinds.Length - 1
            w.Write(0)
            w.Write(CUShort(1))
            Select Case kinds(i)
                Case 1 : w.Write(New Byte() {&H26, 8})
                Case 2 : w.Write(New Byte() {&H6D, 8})
                Case 4 : w.Write(New Byte() {&HA5, &HFF, &HFF})
                Case Else : w.Write(New Byte() {&HE7, &HFF, &HFF}) : w.Write(collation)
            End Select
            w.Write(BVarchar(reader.GetName(i)))
        Next
        For Each row As Object() In rows
            w.Write(CByte(&HD1))
            For i As Integer = 0 To row.Length - 1
                Dim value As Object = row(i)
                Dim isNull As Boolean = IsDBNull(value)
                Select Case kinds(i)
                    Case 1 : w.Write(CByte(If(isNull, 0, 8))) : If Not isNull Then w.Write(Convert.ToInt64(value))
                    Case 2 : w.Write(CByte(If(isNull, 0, 8))) : If Not isNull Then w.Write(Convert.ToDouble(value))
                    Case Else
                        If isNull Then
                            w.Write(UInt64.MaxValue)
                        Else
                            Dim bytes As Byte() = If(TypeOf value Is Byte(), value, Encoding.Unicode.GetBytes(Convert.ToString(value, CultureInfo.InvariantCulture)))
                            w.Write(CULng(bytes.Length))
                            If bytes.Length > 0 Then w.Write(bytes.Length) : w.Write(bytes)
                            w.Write(0)
                        End If
                End Select
            Next
        Next
        Done(w, doneToken, &H11, rows.Count)
    End Sub

    ' 0 NULL, 1 integer, 2 floating point, 3 text and anything else, 4 bytes.
    Private Function Kind(ByVal value As Object) As Integer
        Select Case Type.GetTypeCode(value.GetType())
            Case TypeCode.DBNull : Return 0
            Case TypeCode.Boolean To TypeCode.UInt64 : Return 1
            Case TypeCode.Single To TypeCode.Decimal : Return 2
            Case TypeCode.Object : Return If(TypeOf value Is Byte(), 4, 3)
            Case Else : Return 3
        End Select
    End Function

    Private Sub Done(ByVal w As BinaryWriter, ByVal tokenType As Byte, ByVal status As Integer, ByVal count As Long)
        w.Write(tokenType)
        w.Write(CUShort(status))
        w.Write(CUShort(0))
        w.Write(count)
    End Sub

    ' Number 50000, state 1, class 16, then the message, server name, procedure name and line.
    Private Sub ErrorToken(ByVal w As BinaryWriter, ByVal text As String)
        ' Every failure, whatever its cause, is reported as error 50000, state 1, class 16,
        ' whereas SQL Server gives each error its own number, state and severity.
        Dim message As Byte() = Encoding.Unicode.GetBytes(text)
        Token(w, &HAA, Concat(BitConverter.GetBytes(50000), New Byte() {1, 16}, BitConverter.GetBytes(CUShort(text.Length)), message, BVarchar("SqlServerStandIn"), New Byte() {0}, BitConverter.GetBytes(1)))
    End Sub

    Private Sub Token(ByVal w As BinaryWriter, ByVal tokenType As Byte, ByVal body As Byte())
        w.Write(tokenType)
        w.Write(CUShort(body.Length))
        w.Write(body)
    End Sub

    Private Function BVarchar(ByVal text As String) As Byte()
        Return Concat(New Byte() {CByte(text.Length)}, Encoding.Unicode.GetBytes(text))
    End Function

    Private Function Concat(ByVal ParamArray parts As Byte()()) As Byte()
        Dim all As New List(Of Byte)
        For Each part As Byte() In parts
            all.AddRange(part)
        Next
        Return all.ToArray()
    End Function

End Module

' T-SQL's CHARINDEX(find, text): the 1-based position of find in text, 0 when it is not there.
<SqliteFunction(Name:="CHARINDEX", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class CharIndex
    Inherits SqliteFunction

    Public Overrides Function Invoke(ByVal args As Object()) As Object
        ' T-SQL's CHARINDEX also takes an optional start position as a third argument; this
        ' function is registered for exactly two, so a three-argument call fails in the stub.
        Return InStr(CStr(args(1)), CStr(args(0)))
    End Function

End Class
