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

    ' RPC: proc name, option flags, then parameters: name, status, TYPE_INFO, value.
    Private Function RunRpc(m As Byte(), pos As Integer) As SqlResult
        Dim nameLen = BitConverter.ToUInt16(m, pos) : pos += 2
        Dim procName = Encoding.Unicode.GetString(m, pos, nameLen * 2) : pos += nameLen * 2
        pos += 2                                                     ' option flags
        Dim named As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        While pos < m.Length AndAlso m(pos) <> &H80 AndAlso m(pos) <> &HFF
            Dim n = m(pos) : pos += 1
            Dim pname = Encoding.Unicode.GetString(m, pos, n * 2) : pos += n * 2
            pos += 1                                                 ' status flags
            named(pname) = ReadValue(m, pos)
        End While
        Return CallProc(BareName(procName), named, Nothing)
    End Function

    ' One parameter value as text (Nothing for NULL): the program sends Int (as intn) and NVarChar.
    Private Shared Function ReadValue(m As Byte(), ByRef pos As Integer) As String
        Dim t = m(pos) : pos += 1
        Select Case t
            Case &H26                                                ' intn
                pos += 1                                             ' max length
                Dim len = m(pos) : pos += 1 + len
                If len = 0 Then Return Nothing
                Return BitConverter.ToInt32(m, pos - 4).ToString(CultureInfo.InvariantCulture)
            Case &HE7                                                ' nvarchar
                pos += 7                                             ' max length, collation
                Dim len = BitConverter.ToUInt16(m, pos) : pos += 2
                If len = &HFFFF Then Return Nothing
                pos += len
                Return Encoding.Unicode.GetString(m, pos - len, len)
            Case Else
                Throw New HubError(50000, "Concentratore: unsupported parameter type 0x" & t.ToString("X2"))
        End Select
    End Function
End Class
