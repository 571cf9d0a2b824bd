' Concentratore: a plain stand-in for the hub SQL Server ("concentratore") and the ERP's stored
' procedures, so that MovMag can be run and tested here. It is not SQL Server: it speaks just
' enough TDS (Tds.vb) for Mono's System.Data.SqlClient and keeps its data in a SQLite file that is
' deleted and rebuilt at every start from the SQL files beside it:
'   sql/tables/*.sql  SQLite scripts run in file-name order (tables and sample data);
'   sql/procs/<Name>.sql  one file per procedure: first line "-- inputs: @a, @b, ..." (the inputs in
'     call order), then the SQLite statement(s) run with those @names bound; the result set
'     returned is that of the last statement that returns columns.
' Usage: mono Concentratore.exe <port>   (port 0 picks a free port; the line printed when
' listening names it).
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Mono.Data.Sqlite

Public Class ProcDef
    Public Name As String
    Public Inputs As New List(Of String)
    Public Body As String
End Class

Public Class SqlResult
    Public Columns As List(Of String)        ' Nothing when no statement returned columns
    Public Rows As New List(Of String())      ' values as text, Nothing for NULL
    Public Affected As Integer                ' rows changed by the statements
End Class

' An error reported to the client as a TDS ERROR token (SqlException on the client side).
Public Class HubError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Public Module Program
    Public ReadOnly Procs As New Dictionary(Of String, ProcDef)(StringComparer.OrdinalIgnoreCase)
    Private Db As SqliteConnection
    Private ReadOnly DbLock As New Object

    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length < 1 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: mono Concentratore.exe <port>")
            Return 2
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        Dim dbFile As String = ""
        Try
            listener.Start()
            port = CType(listener.LocalEndpoint, IPEndPoint).Port
            dbFile = Path.Combine(Path.GetTempPath(), "Concentratore_" & port & ".sqlite")
            Dim sqlDir = FindSqlDir()
            BuildDatabase(dbFile, Path.Combine(sqlDir, "tables"))
            LoadProcs(Path.Combine(sqlDir, "procs"))
        Catch ex As Exception
            Console.Error.WriteLine("Concentratore: " & ex.Message)
            Return 1
        End Try
        Console.WriteLine("Concentratore listening on 127.0.0.1:{0} (database {1}, {2} procedures)", port, dbFile, Procs.Count)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New TdsSession(client).Run())
            t.IsBackground = True
            t.Start()
        Loop
    End Function

    ' The project's own sql folder when running from its bin folder, else the copy beside the program.
    Private Function FindSqlDir() As String
        Dim exeDir = AppDomain.CurrentDomain.BaseDirectory
        Dim projDir = Path.GetFullPath(Path.Combine(exeDir, "..", "..", ".."))
        If File.Exists(Path.Combine(projDir, "Concentratore.vbproj")) AndAlso Directory.Exists(Path.Combine(projDir, "sql")) Then
            Return Path.Combine(projDir, "sql")
        End If
        If Directory.Exists(Path.Combine(exeDir, "sql")) Then Return Path.Combine(exeDir, "sql")
        Throw New DirectoryNotFoundException("no sql folder beside " & exeDir)
    End Function

    Private Sub BuildDatabase(dbFile As String, tablesDir As String)
        For Each f In {dbFile, dbFile & "-journal", dbFile & "-wal", dbFile & "-shm"}
            If File.Exists(f) Then File.Delete(f)
        Next
        Db = New SqliteConnection("Data Source=" & dbFile)
        Db.Open()
        Dim files = Directory.GetFiles(tablesDir, "*.sql")
        Array.Sort(files, StringComparer.Ordinal)
        For Each f In files
            Using tr = Db.BeginTransaction(), cmd = Db.CreateCommand()
                cmd.CommandText = File.ReadAllText(f)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception(Path.GetFileName(f) & ": " & ex.Message.Replace(vbLf, " "))
                End Try
                tr.Commit()
            End Using
        Next
    End Sub

    Private Sub LoadProcs(procsDir As String)
        For Each f In Directory.GetFiles(procsDir, "*.sql")
            Dim text = File.ReadAllText(f)
            Dim nl = text.IndexOf(vbLf)
            Dim first = If(nl < 0, text, text.Substring(0, nl)).Trim()
            Dim p As New ProcDef With {.Name = Path.GetFileNameWithoutExtension(f), .Body = If(nl < 0, "", text.Substring(nl + 1))}
            Dim m = Regex.Match(first, "^--\s*inputs\s*:(.*)$", RegexOptions.IgnoreCase)
            If m.Success Then
                For Each s In m.Groups(1).Value.Split(","c)
                    s = s.Trim()
                    If s <> "" Then p.Inputs.Add(If(s.StartsWith("@"), s, "@" & s))
                Next
            Else
                Console.Error.WriteLine("Concentratore: {0} lacks the first line '-- inputs: ...'", Path.GetFileName(f))
                p.Body = text
            End If
            Procs(p.Name) = p
        Next
    End Sub

    ' Runs SQL text (one or more statements) with the given named parameters (name with '@').
    Public Function RunSql(sql As String, params As List(Of KeyValuePair(Of String, String))) As SqlResult
        Dim res As New SqlResult
        If sql.Trim() = "" Then Return res
        SyncLock DbLock
            Try
                Using cmd = Db.CreateCommand()
                    cmd.CommandText = sql
                    If params IsNot Nothing Then
                        For Each p In params
                            cmd.Parameters.Add(New SqliteParameter(p.Key, If(p.Value Is Nothing, CObj(DBNull.Value), p.Value)))
                        Next
                    End If
                    Using rd = cmd.ExecuteReader()
                        Do
                            If rd.FieldCount > 0 Then
                                res.Columns = New List(Of String)
                                For i = 0 To rd.FieldCount - 1
                                    res.Columns.Add(rd.GetName(i))
                                Next
                                res.Rows.Clear()
                                While rd.Read()
                                    Dim row(rd.FieldCount - 1) As String
                                    For i = 0 To rd.FieldCount - 1
                                        row(i) = CellText(rd, i)
                                    Next
                                    res.Rows.Add(row)
                                End While
                            End If
                        Loop While rd.NextResult()
                        res.Affected = Math.Max(0, rd.RecordsAffected)
                    End Using
                End Using
            Catch ex As SqliteException
                Throw New HubError(50000, ex.Message.Replace(vbCrLf, " ").Replace(vbLf, " "))
            End Try
        End SyncLock
        Return res
    End Function

    ' A SQLite value as text exactly as stored (Mono.Data.Sqlite would convert it by the declared
    ' column type: bit to Boolean, real to Single, ...): text, else integer, else real, else blob.
    Private Function CellText(rd As SqliteDataReader, i As Integer) As String
        If rd.IsDBNull(i) Then Return Nothing
        Try
            Return rd.GetString(i)
        Catch ex As InvalidCastException
        End Try
        Try
            Return rd.GetInt64(i).ToString(CultureInfo.InvariantCulture)
        Catch ex As InvalidCastException
        End Try
        Try
            Return rd.GetDouble(i).ToString("R", CultureInfo.InvariantCulture)
        Catch ex As InvalidCastException
        End Try
        Dim v = rd.GetValue(i)
        If TypeOf v Is Byte() Then Return BitConverter.ToString(CType(v, Byte())).Replace("-", "")
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    ' Runs a procedure: header inputs bound from named values (an RPC's, matched case-insensitively)
    ' or by position (a batch's); inputs not given are NULL; anything else given is ignored.
    Public Function CallProc(name As String, named As Dictionary(Of String, String), positional As List(Of String)) As SqlResult
        Dim p As ProcDef = Nothing
        If Not Procs.TryGetValue(name, p) Then Throw New HubError(2812, "Could not find stored procedure '" & name & "'.")
        Dim ps As New List(Of KeyValuePair(Of String, String))
        For i = 0 To p.Inputs.Count - 1
            Dim v As String = Nothing
            If positional IsNot Nothing AndAlso i < positional.Count Then v = positional(i)
            If named IsNot Nothing AndAlso named.ContainsKey(p.Inputs(i)) Then v = named(p.Inputs(i))
            ps.Add(New KeyValuePair(Of String, String)(p.Inputs(i), v))
        Next
        Return RunSql(p.Body, ps)
    End Function

    ' "dbo.Name", "[dbo].[Name]" -> "Name".
    Public Function BareName(name As String) As String
        Dim parts = name.Split("."c)
        Return parts(parts.Length - 1).Trim("["c, "]"c, " "c)
    End Function

    ' A SQL batch: "[exec] <proc> arg1,arg2,..." calls a procedure (args: 'quoted' with '' for a
    ' quote, N'quoted', bare tokens kept as text, or NULL; an unclosed quote is refused, as SQL
    ' Server refuses it); anything else runs on SQLite as is.
    Public Function RunBatch(text As String) As SqlResult
        Dim t = text.Trim().TrimEnd(";"c).Trim()
        Dim m = Regex.Match(t, "^(exec(?:ute)?\s+)?([\w\.\[\]]+)(?:\s+(.*))?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If m.Success AndAlso Procs.ContainsKey(BareName(m.Groups(2).Value)) Then
            Dim positional As New List(Of String)
            ParseArgs(m.Groups(3).Value, positional)
            Return CallProc(BareName(m.Groups(2).Value), Nothing, positional)
        ElseIf m.Success AndAlso m.Groups(1).Success Then
            Throw New HubError(2812, "Could not find stored procedure '" & BareName(m.Groups(2).Value) & "'.")
        End If
        Return RunSql(text, Nothing)
    End Function

    Private Sub ParseArgs(s As String, positional As List(Of String))
        Dim pos = 0
        Do While pos < s.Length
            While pos < s.Length AndAlso Char.IsWhiteSpace(s(pos)) : pos += 1 : End While
            If pos + 1 < s.Length AndAlso (s(pos) = "N"c OrElse s(pos) = "n"c) AndAlso s(pos + 1) = "'"c Then pos += 1
            Dim value As String
            If pos < s.Length AndAlso s(pos) = "'"c Then
                Dim sb As New System.Text.StringBuilder
                Dim closed = False
                pos += 1
                Do While pos < s.Length
                    If s(pos) = "'"c Then
                        If pos + 1 < s.Length AndAlso s(pos + 1) = "'"c Then sb.Append("'"c) : pos += 2 : Continue Do
                        pos += 1 : closed = True : Exit Do
                    End If
                    sb.Append(s(pos)) : pos += 1
                Loop
                If Not closed Then Throw New HubError(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
                value = sb.ToString()
                While pos < s.Length AndAlso s(pos) <> ","c : pos += 1 : End While
            Else
                Dim c = s.IndexOf(","c, pos)
                If c < 0 Then c = s.Length
                value = s.Substring(pos, c - pos).Trim()
                pos = c
                If value.Equals("NULL", StringComparison.OrdinalIgnoreCase) Then value = Nothing
            End If
            positional.Add(value)
            pos += 1 ' the comma
        Loop
    End Sub
End Module
