' A small replacement of Microsoft's SQL Server Compact client (System.Data.SqlServerCe) that hands
' the work on to SQLite through Mono.Data.Sqlite: the command and its parameters. Each execution
' builds a SQLite command from the text, the parameters (named "@x", which SQLite accepts as they
' are) and the connection's SQLite connection.
Option Strict On
Imports System.Collections.Generic
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Each Execute method builds a fresh SQLite command through ToSqlite, so the text, parameters
    ''' and transaction are read again on every run and nothing prepared is kept between runs;
    ''' SQLite errors come out as SqlCeException.
    ''' </summary>
    Public Class SqlCeCommand
        Inherits DbCommand

        Private _connection As SqlCeConnection
        Private _transaction As DbTransaction
        Private ReadOnly _parameters As New SqlCeParameterCollection()

        Public Sub New(commandText As String, connection As SqlCeConnection)
            Me.CommandText = commandText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' CommandType is never read in this stub, so TableDirect command text runs as SQL, unlike
        ''' SQL Server Compact, which opens the named table.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        Public Shadows Property Connection As SqlCeConnection
            Get
                Return _connection
            End Get
            Set(value As SqlCeConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = DirectCast(value, SqlCeConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        ''' <summary>Nothing, or a transaction from SqlCeConnection.BeginTransaction.</summary>
        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As DbTransaction)
                _transaction = value
            End Set
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlCeParameter()
        End Function

        ''' <summary>SQLite prepares every statement when it runs it, so there is nothing to do.</summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>Runs the statement; returns the number of rows it changed.</summary>
        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd = ToSqlite()
                Try
                    Return cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw SqlCeException.Wrap(ex)
                End Try
            End Using
        End Function

        ''' <summary>
        ''' The first column of the first row (Nothing without rows), converted to the type its
        ''' column is declared with (see SqliteValues); an expression such as count(*) gives a Long.
        ''' </summary>
        Public Overrides Function ExecuteScalar() As Object
            Using cmd = ToSqlite()
                Try
                    Using r = cmd.ExecuteReader()
                        If Not r.Read() OrElse r.FieldCount = 0 Then Return Nothing
                        Return SqliteValues.ConvertTo(SqliteValues.Raw(r, 0), SqliteValues.ColumnType(r, 0))
                    End Using
                Catch ex As SqliteException
                    Throw SqlCeException.Wrap(ex)
                End Try
            End Using
        End Function

        ''' <summary>Returns Mono.Data.Sqlite's own reader, with its own reading of the values.</summary>
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Dim cmd = ToSqlite()
            Try
                Return cmd.ExecuteReader(behavior)
            Catch ex As SqliteException
                cmd.Dispose()
                Throw SqlCeException.Wrap(ex)
            End Try
        End Function

        ''' <summary>The same statement as a SQLite command on the open connection.</summary>
        Friend Function ToSqlite() As SqliteCommand
            If _connection Is Nothing Then Throw New InvalidOperationException("The command has no connection.")
            Dim cmd As New SqliteCommand(CommandText, _connection.Inner) With {.CommandTimeout = CommandTimeout}
            Dim tx = TryCast(_transaction, SqliteTransaction)
            If tx IsNot Nothing Then cmd.Transaction = tx
            For Each p As SqlCeParameter In _parameters
                ' Only each parameter's name and value reach SQLite; DbType, Size and Direction
                ' set on a SqlCeParameter have no effect here, unlike SQL Server Compact, where
                ' the parameter's type decides how the value is sent.
                cmd.Parameters.Add(New SqliteParameter(p.ParameterName, If(p.Value, DBNull.Value)))
            Next
            Return cmd
        End Function
    End Class

    Public Class SqlCeParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(parameterName As String, value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub

        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Value As Object
        Public Overrides Property DbType As DbType = DbType.String
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current

        Public Overrides Sub ResetDbType()
            DbType = DbType.String
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of SqlCeParameter)()

        Public Function AddWithValue(parameterName As String, value As Object) As SqlCeParameter
            Return Add(New SqlCeParameter(parameterName, value))
        End Function

        Public Overloads Function Add(parameter As SqlCeParameter) As SqlCeParameter
            _items.Add(parameter)
            Return parameter
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            _items.Add(DirectCast(value, SqlCeParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        ''' <summary>The position of a parameter by name, ignoring case.</summary>
        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, SqlCeParameter))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, DirectCast(value, SqlCeParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _items.Remove(DirectCast(value, SqlCeParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOrThrow(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return _items(IndexOrThrow(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = DirectCast(value, SqlCeParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _items(IndexOrThrow(parameterName)) = DirectCast(value, SqlCeParameter)
        End Sub

        Private Function IndexOrThrow(parameterName As String) As Integer
            Dim i = IndexOf(parameterName)
            If i < 0 Then Throw New IndexOutOfRangeException("No parameter named " & parameterName & ".")
            Return i
        End Function
    End Class

End Namespace
