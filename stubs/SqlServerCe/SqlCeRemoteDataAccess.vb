' A small replacement of Microsoft's SQL Server Compact client (System.Data.SqlServerCe) that hands
' the work on to SQLite through Mono.Data.Sqlite: Remote Data Access. Instead of going through an
' IIS agent at InternetUrl, it runs the SQL on the hub SQL Server directly through
' System.Data.SqlClient, and Pull writes the result into the local SQLite file.
Option Strict On
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Linq
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Enum RdaTrackOption
        TrackingOff = 0
        TrackingOn = 1
        TrackingOffWithIndexes = 2
        TrackingOnWithIndexes = 3
    End Enum

    Public Class SqlCeRemoteDataAccess
        Implements IDisposable

        ''' <summary>Kept for the caller; the hub is reached through SqlClient, not through it.</summary>
        Public Property InternetUrl As String = ""
        ''' <summary>The local database that Pull writes to ("Data Source=...").</summary>
        Public Property LocalConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub Pull(localTableName As String, sqlSelectString As String, oleDBConnectionString As String)
            Pull(localTableName, sqlSelectString, oleDBConnectionString, RdaTrackOption.TrackingOff)
        End Sub

        ''' <summary>
        ''' Runs sqlSelectString on the hub and creates the local table localTableName (which must
        ''' not exist) with the result's columns and rows, all in one local transaction: on any
        ''' error nothing is left behind. Column types follow the result's .NET types (String
        ''' nvarchar, Int32 int, Int16 smallint, Byte tinyint, Int64 bigint, Boolean bit, Single
        ''' real, Double float, Decimal numeric, DateTime datetime, Guid uniqueidentifier, Byte()
        ''' varbinary). trackOption is accepted and ignored: nothing sends local changes back.
        ''' </summary>
        Public Sub Pull(localTableName As String, sqlSelectString As String, oleDBConnectionString As String, trackOption As RdaTrackOption)
            Try
                Using hub As New SqlConnection(HubConnectionString(oleDBConnectionString)), local As New SqlCeConnection(LocalConnectionString)
                    local.Open()
                    hub.Open()
                    Using query As New SqlCommand(sqlSelectString, hub), r = query.ExecuteReader(), tx = local.Inner.BeginTransaction()
                        Dim ordinals = Enumerable.Range(0, r.FieldCount).ToArray()
                        Dim table = "[" & localTableName & "]"
                        Dim create = "CREATE TABLE " & table & " (" & String.Join(", ", ordinals.Select(Function(i) "[" & r.GetName(i) & "] " & SqlType(r.GetFieldType(i)))) & ")"
                        Using cmd As New SqliteCommand(create, local.Inner, tx)
                            cmd.ExecuteNonQuery()
                        End Using
                        Dim insert = "INSERT INTO " & table & " VALUES (" & String.Join(", ", ordinals.Select(Function(i) "@p" & i)) & ")"
                        Using cmd As New SqliteCommand(insert, local.Inner, tx)
                            While r.Read()
                                cmd.Parameters.Clear()
                                For Each i In ordinals
                                    cmd.Parameters.Add(New SqliteParameter("@p" & i, r.GetValue(i)))
                                Next
                                cmd.ExecuteNonQuery()
                            End While
                        End Using
                        tx.Commit()
                    End Using
                End Using
            Catch ex As Exception
                Throw SqlCeException.Wrap(ex)
            End Try
        End Sub

        ''' <summary>Runs sqlString (a statement or a procedure call) on the hub.</summary>
        Public Sub SubmitSql(sqlString As String, oleDBConnectionString As String)
            Try
                Using hub As New SqlConnection(HubConnectionString(oleDBConnectionString)), cmd As New SqlCommand(sqlString, hub)
                    hub.Open()
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw SqlCeException.Wrap(ex)
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>The OLE DB connection string without its "Provider=..." part, for SqlClient.</summary>
        Private Shared Function HubConnectionString(oleDBConnectionString As String) As String
            Dim csb As New DbConnectionStringBuilder() With {.ConnectionString = oleDBConnectionString}
            csb.Remove("Provider")
            Return csb.ConnectionString
        End Function

        Private Shared Function SqlType(t As Type) As String
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Boolean : Return "bit"
                Case TypeCode.Byte : Return "tinyint"
                Case TypeCode.Int16 : Return "smallint"
                Case TypeCode.Int32 : Return "int"
                Case TypeCode.Int64 : Return "bigint"
                Case TypeCode.Single : Return "real"
                Case TypeCode.Double : Return "float"
                Case TypeCode.Decimal : Return "numeric"
                Case TypeCode.DateTime : Return "datetime"
            End Select
            If t Is GetType(Guid) Then Return "uniqueidentifier"
            If t Is GetType(Byte()) Then Return "varbinary"
            Return "nvarchar"
        End Function
    End Class

End Namespace
