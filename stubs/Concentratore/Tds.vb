' Concentratore: a plain stand-in for the hub SQL Server (see Program.vb). This file is the small
' part of TDS, SQL Server's wire protocol, that Mono's System.Data.SqlClient needs: PRELOGIN
' (no encryption), LOGIN7 (any user and password), SQL batches, RPC calls with named parameters,
' attention. Every result column is sent as NVARCHAR. One session per client connection.
Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class TdsSession
    Private Const MaxPacket As Integer = 4096
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private Out As New MemoryStream()     ' tokens of the reply being built
    Private PacketId As Byte

    Public Sub New(client As TcpClient)
        Me.Client = client
        Net = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte
                Dim msg = ReadMessage(type)
                If msg Is Nothing Then Exit Do
                Out = New MemoryStream()
                Select Case type
                    Case &H12 : PreloginReply()
                    Case &H10 : LoginReply()
                    Case &H1 : Answer(False, msg)
                    Case &H3 : Answer(True, msg)
                    Case &H6 : Done(&HFD, &H20, 0, 0)      ' attention: acknowledge
                    Case Else
                        ErrorToken(50000, "Concentratore: unsupported TDS request type " & type)
                        Done(&HFD, 2, 0, 0)
                End Select
                Send()
            Loop
        Catch ex As IOException                 ' the client went away
        Catch ex As Exception                   ' anything else ends this session only
            Console.Error.WriteLine("Concentratore: session ended: " & ex.Message)
        Finally
            Client.Close()
        End Try
    End Sub

    ' Reads packets up to the one with status EOM (0x01); the reset flag (0x08) needs no answer.
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim body As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadExact(header, 8) Then Return Nothing
            type = header(0)
            Dim len = header(2) * 256 + header(3) - 8
            Dim data(Math.Max(len, 0) - 1) As Byte
            If len > 0 AndAlso Not ReadExact(data, len) Then Return Nothing
            body.Write(data, 0, data.Length)
            If (header(1) And 1) <> 0 Then Return body.ToArray()
        Loop
    End Function

    Private Function ReadExact(buf As Byte(), count As Integer) As Boolean
        Dim got = 0
        While got < count
            Dim n = Net.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ' The reply as packets of type 0x04 (tabular result), the last one with status EOM.
    Private Sub Send()
        Dim data = Out.ToArray()
        Dim pos = 0
        Do
            Dim n = Math.Min(MaxPacket - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim header As Byte() = {4, If(last, 1, 0), (n + 8) >> 8, (n + 8) And &HFF, 0, 52, PacketId, 0}
            PacketId = CByte((PacketId + 1) And &HFF)
            Net.Write(header, 0, 8)
            Net.Write(data, pos, n)
            pos += n
            If last Then Exit Do
        Loop
        Net.Flush()
    End Sub

    ' ---- writing tokens ----
    Private Sub B(ParamArray bytes As Byte())
        Out.Write(bytes, 0, bytes.Length)
    End Sub
    Private Sub W16(v As Integer)
        B(CByte(v And &HFF), CByte((v >> 8) And &HFF))
    End Sub
    Private Sub W32(v As Integer)
        B(BitConverter.GetBytes(v))
    End Sub
    Private Sub BVarChar(s As String)      ' length in characters as one byte, then UTF-16LE
        If s.Length > 255 Then s = s.Substring(0, 255)
        B(CByte(s.Length)) : B(Encoding.Unicode.GetBytes(s))
    End Sub
    Private Sub UsVarChar(s As String)     ' length in characters as two bytes, then UTF-16LE
        W16(s.Length) : B(Encoding.Unicode.GetBytes(s))
    End Sub
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
        B(token) : W16(status) : W16(curCmd) : B(BitConverter.GetBytes(count))
    End Sub

    Private Sub ErrorToken(number As Integer, message As String)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        Dim server = "Concentratore"
        B(&HAA) : W16(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4)
        W32(number) : B(1, 16) : UsVarChar(message) : BVarChar(server) : B(0) : W32(1)
    End Sub

    Private Sub PreloginReply()
        ' Option table: VERSION at offset 11 (6 bytes), ENCRYPTION at 17 (1 byte, 2 = not supported).
        B(0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF)
        B(15, 0, 7, &HD0, 0, 0)
        B(2)
    End Sub

    Private Sub LoginReply()
        B(&HE3) : W16(8) : B(7, 5) : B(Collation) : B(0)            ' ENVCHANGE collation
        Dim prog = "Concentratore"
        B(&HAD) : W16(1 + 4 + 1 + prog.Length * 2 + 4)              ' LOGINACK, TDS 7.4
        B(1, &H74, 0, 0, 4) : BVarChar(prog) : B(15, 0, 7, &HD0)
        Done(&HFD, 0, 0, 0)
    End Sub

    Private Sub ResultSet(r As SqlResult)
        If r.Columns Is Nothing Then Return
        B(&H81) : W16(r.Columns.Count)
        For Each c In r.Columns
            W32(0) : W16(1) : B(&HE7) : W16(8000) : B(Collation) : BVarChar(c)
        Next
        For Each row In r.Rows
            B(&HD1)
            For Each v In row
                If v Is Nothing Then
                    W16(&HFFFF)
                Else
                    If v.Length > 4000 Then v = v.Substring(0, 4000)
                    W16(v.Length * 2) : B(Encoding.Unicode.GetBytes(v))
                End If
            Next
        Next
    End Sub

    ' SQL batch or RPC: the whole result is computed first, so a failure gives only ERROR + DONE.
    Private Sub Answer(isRpc As Boolean, msg As Byte())
        Dim tok As Byte = If(isRpc, &HFE, &HFD)
        Try
            Dim pos = SkipAllHeaders(msg)
            Dim r As SqlResult
            If isRpc Then
                r = RunRpc(msg, pos)
            Else
                Dim text = Encoding.Unicode.GetString(msg, pos, msg.Length - pos)
                If TraceOn Then Console.Error.WriteLine("batch: " & text)
                r = RunBatch(text)
            End If
            ResultSet(r)
            If isRpc Then B(&H79) : W32(0)                           ' RETURNSTATUS 0
            If r.Columns IsNot Nothing Then
                Done(tok, &H10, If(isRpc, &HE0, &HC1), r.Rows.Count)
            ElseIf r.Affected > 0 Then
                Done(tok, &H10, If(isRpc, &HE0, &HC3), r.Affected)
            Else
                Done(tok, 0, If(isRpc, &HE0, 0), 0)
            End If
        Catch ex As Exception
            Out = New MemoryStream()
            Dim he = TryCast(ex, HubError)
            ErrorToken(If(he Is Nothing, 50000, he.Number), If(he Is Nothing, "Concentratore: " & ex.Message, he.Message))
            Done(tok, 2, 0, 0)
        End Try
    End Sub

    ' ALL_HEADERS: a DWORD with their total length, skipped whole.
    Private Shared Function SkipAllHeaders(msg As Byte()) As Integer
        If msg.Length < 4 Then Return 0
        Dim total = BitConverter.ToInt32(msg, 0)
        Return If(total >= 4 AndAlso total <= msg.Length, total, 0)
    End Function

    ' RPC: proc name (or 0xFFFF + proc id), option flags, then parameters: name, status, TYPE_INFO, value.
    Private Function RunRpc(m As Byte(), pos As Integer) As SqlResult
        Dim nameLen = BitConverter.ToUInt16(m, pos) : pos += 2
        Dim procName As String = Nothing, procId As Integer = 0
        If nameLen = &HFFFF Then
            procId = BitConverter.ToUInt16(m, pos) : pos += 2
        Else
            procName = Encoding.Unicode.GetString(m, pos, nameLen * 2) : pos += nameLen * 2
        End If
        pos += 2                                                     ' option flags
        Dim pars As New List(Of KeyValuePair(Of String, String))
        While pos < m.Length AndAlso m(pos) <> &H80 AndAlso m(pos) <> &HFF
            Dim n = m(pos) : pos += 1
            Dim pname = Encoding.Unicode.GetString(m, pos, n * 2) : pos += n * 2
            pos += 1                                                 ' status flags
            pars.Add(New KeyValuePair(Of String, String)(pname, ReadValue(m, pos)))
        End While
        If procName Is Nothing Then
            ' sp_executesql (id 10): statement, parameter declarations, then the parameters.
            If procId <> 10 OrElse pars.Count = 0 Then Throw New HubError(50000, "Concentratore: unsupported system procedure id " & procId)
            Return RunSql(pars(0).Value, pars.Skip(2).ToList())
        End If
        If TraceOn Then Console.Error.WriteLine("rpc: " & procName & " " & String.Join(", ", pars.Select(Function(p) p.Key & "=" & If(p.Value, "NULL"))))
        Dim named As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each p In pars
            named(p.Key) = p.Value
        Next
        Return CallProc(BareName(procName), named, Nothing)
    End Function

    ' One parameter value as text (Nothing for NULL), for the types SqlClient sends for common SqlDbTypes.
    Private Shared Function ReadValue(m As Byte(), ByRef pos As Integer) As String
        Dim t = m(pos) : pos += 1
        Dim inv = CultureInfo.InvariantCulture
        Select Case t
            Case &H30 : pos += 1 : Return m(pos - 1).ToString(inv)                                   ' tinyint
            Case &H32 : pos += 1 : Return m(pos - 1).ToString(inv)                                   ' bit
            Case &H34 : pos += 2 : Return BitConverter.ToInt16(m, pos - 2).ToString(inv)            ' smallint
            Case &H38 : pos += 4 : Return BitConverter.ToInt32(m, pos - 4).ToString(inv)            ' int
            Case &H7F : pos += 8 : Return BitConverter.ToInt64(m, pos - 8).ToString(inv)            ' bigint
            Case &H3B : pos += 4 : Return BitConverter.ToSingle(m, pos - 4).ToString("R", inv)      ' real
            Case &H3E : pos += 8 : Return BitConverter.ToDouble(m, pos - 8).ToString("R", inv)      ' float
            Case &H26, &H68, &H6D, &H6F, &H6A, &H6C                  ' intn, bitn, floatn, datetimen, decimal, numeric
                pos += 1                                             ' max length
                Dim scale = 0
                If t = &H6A OrElse t = &H6C Then scale = m(pos + 1) : pos += 2
                Dim len = m(pos) : pos += 1
                Dim st = pos : pos += len
                If len = 0 Then Return Nothing
                Select Case t
                    Case &H26
                        Select Case len
                            Case 1 : Return m(st).ToString(inv)
                            Case 2 : Return BitConverter.ToInt16(m, st).ToString(inv)
                            Case 4 : Return BitConverter.ToInt32(m, st).ToString(inv)
                            Case Else : Return BitConverter.ToInt64(m, st).ToString(inv)
                        End Select
                    Case &H68 : Return If(m(st) <> 0, "1", "0")
                    Case &H6D : Return If(len = 4, BitConverter.ToSingle(m, st).ToString("R", inv), BitConverter.ToDouble(m, st).ToString("R", inv))
                    Case &H6F
                        Dim d As New DateTime(1900, 1, 1)
                        If len = 4 Then Return d.AddDays(BitConverter.ToUInt16(m, st)).AddMinutes(BitConverter.ToUInt16(m, st + 2)).ToString("yyyy-MM-dd HH:mm:ss", inv)
                        Return d.AddDays(BitConverter.ToInt32(m, st)).AddMilliseconds(BitConverter.ToInt32(m, st + 4) * 10.0 / 3).ToString("yyyy-MM-dd HH:mm:ss.fff", inv)
                    Case Else
                        Dim mag(len - 2) As Byte
                        Array.Copy(m, st + 1, mag, 0, len - 1)
                        Dim v As New System.Numerics.BigInteger(mag.Concat({CByte(0)}).ToArray())
                        Dim s = v.ToString(inv).PadLeft(scale + 1, "0"c)
                        If scale > 0 Then s = s.Insert(s.Length - scale, ".")
                        Return If(m(st) = 0, "-", "") & s
                End Select
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD                  ' nvarchar, nchar, varchar, char, varbinary, binary
                Dim maxLen = BitConverter.ToUInt16(m, pos) : pos += 2
                If t <> &HA5 AndAlso t <> &HAD Then pos += 5           ' collation
                Dim data As Byte()
                If maxLen = &HFFFF Then                                ' (max): PLP chunks
                    Dim total = BitConverter.ToUInt64(m, pos) : pos += 8
                    If total = UInt64.MaxValue Then Return Nothing
                    Dim ms As New MemoryStream()
                    Do
                        Dim c = BitConverter.ToInt32(m, pos) : pos += 4
                        If c = 0 Then Exit Do
                        ms.Write(m, pos, c) : pos += c
                    Loop
                    data = ms.ToArray()
                Else
                    Dim len = BitConverter.ToUInt16(m, pos) : pos += 2
                    If len = &HFFFF Then Return Nothing
                    data = New Byte(len - 1) {}
                    Array.Copy(m, pos, data, 0, len) : pos += len
                End If
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(data)
                If t = &HA7 OrElse t = &HAF Then Return Encoding.GetEncoding(1252).GetString(data)
                Return BitConverter.ToString(data).Replace("-", "")
            Case Else
                Throw New HubError(50000, "Concentratore: unsupported parameter type 0x" & t.ToString("X2"))
        End Select
    End Function
End Class
