' A small replacement of Microsoft's SQL Server Compact client (System.Data.SqlServerCe) that hands
' the work on to SQLite through Mono.Data.Sqlite: the connection to the local database file, the
' engine that creates that file, and the exception every engine error comes out as.
Option Strict On
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' A connection to a local database file. The connection string is "Data Source=&lt;path&gt;";
    ''' other key=value parts are ignored. Backslashes in the path become "/", so "\dir\file.sdf"
    ''' is the file /dir/file.sdf that Mono with MONO_IOMAP=all reaches for the same path.
    ''' </summary>
    Public Class SqlCeConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _db As SqliteConnection

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection is open.")
                _connectionString = If(value, "")
            End Set
        End Property

        ''' <summary>The Data Source value as written in the connection string.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return DataSourceOf(_connectionString)
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return DataSource
            End Get
        End Property

        ''' <summary>The version of the SQLite library doing the work.</summary>
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_db Is Nothing, ConnectionState.Closed, _db.State)
            End Get
        End Property

        ''' <summary>Opens the file; a missing file is an error, as with SQL Server Compact.</summary>
        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Close()
            Dim csb As New SqliteConnectionStringBuilder() With {.DataSource = PathOf(_connectionString), .FailIfMissing = True}
            Dim db As New SqliteConnection(csb.ConnectionString)
            Try
                db.Open()
            Catch ex As Exception
                db.Dispose()
                Throw SqlCeException.Wrap(ex, SqlCeException.CantOpen)
            End Try
            _db = db
        End Sub

        Public Overrides Sub Close()
            If _db IsNot Nothing Then
                _db.Dispose()
                _db = Nothing
            End If
        End Sub

        Public Shadows Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction()
        End Function

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException("A local database file has no other databases.")
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>The open SQLite connection underneath.</summary>
        Friend ReadOnly Property Inner As SqliteConnection
            Get
                If State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
                Return _db
            End Get
        End Property

        Friend Shared Function DataSourceOf(connectionString As String) As String
            Dim csb As New DbConnectionStringBuilder() With {.ConnectionString = connectionString}
            Dim value As Object = Nothing
            If csb.TryGetValue("Data Source", value) OrElse csb.TryGetValue("DataSource", value) Then Return CStr(value).Trim()
            Return ""
        End Function

        ''' <summary>The file the connection string names, with "/" for every "\".</summary>
        Friend Shared Function PathOf(connectionString As String) As String
            Dim path = DataSourceOf(connectionString)
            If path = "" Then Throw New ArgumentException("The connection string names no Data Source: " & connectionString)
            Return path.Replace("\"c, "/"c)
        End Function
    End Class

    ''' <summary>Creates the empty database file that a connection string names.</summary>
    Public Class SqlCeEngine
        Implements IDisposable

        Public Property LocalConnectionString As String = ""

        Public Sub New(connectionString As String)
            LocalConnectionString = connectionString
        End Sub

        ''' <summary>Creates the file; it is an error if the file is there already.</summary>
        Public Sub CreateDatabase()
            Dim path = SqlCeConnection.PathOf(LocalConnectionString)
            If File.Exists(path) Then Throw New SqlCeException("The database file already exists: " & path, SqlCeException.CantOpen)
            Try
                SqliteConnection.CreateFile(path)
            Catch ex As Exception
                Throw SqlCeException.Wrap(ex, SqlCeException.CantOpen)
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Every engine error raised through these classes. NativeError is SQLite's result code for
    ''' errors of the local database (1 SQLITE_ERROR, 14 SQLITE_CANTOPEN for a missing or existing
    ''' file, 19 SQLITE_CONSTRAINT, 20 SQLITE_MISMATCH for a stored value that will not convert) and
    ''' the SQL Server error number for errors of the hub (SqlCeRemoteDataAccess).
    ''' </summary>
    Public Class SqlCeException
        Inherits DbException

        Friend Const GenericError As Integer = 1
        Friend Const CantOpen As Integer = 14
        Friend Const Mismatch As Integer = 20

        Public Sub New(message As String, nativeError As Integer, Optional innerException As Exception = Nothing)
            MyBase.New(message, innerException)
            Me.NativeError = nativeError
        End Sub

        Public ReadOnly Property NativeError As Integer

        ''' <summary>The exception ex as a SqlCeException, with ex's message and error number.</summary>
        Friend Shared Function Wrap(ex As Exception, Optional nativeError As Integer = GenericError) As SqlCeException
            If TypeOf ex Is SqlCeException Then Return DirectCast(ex, SqlCeException)
            If TypeOf ex Is SqliteException Then nativeError = CInt(DirectCast(ex, SqliteException).ErrorCode)
            If TypeOf ex Is SqlException Then nativeError = DirectCast(ex, SqlException).Number
            Return New SqlCeException(ex.Message, nativeError, ex)
        End Function
    End Class

End Namespace
