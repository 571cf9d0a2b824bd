' A small replacement of Microsoft's SQL Server Compact client (System.Data.SqlServerCe) that hands
' the work on to SQLite through Mono.Data.Sqlite: the data adapter that fills DataTables (typed or
' plain) from a SQLite reader, and the reading of stored values into .NET types.
Option Strict On
Imports System.Data.Common
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Fills DataTables itself from a SQLite reader: a result column goes into the table's column
    ''' of the same name, which is added with the declared column type when missing; each value is
    ''' converted to the DataColumn's type (see SqliteValues).
    ''' </summary>
    Public Class SqlCeDataAdapter
        Inherits DbDataAdapter

        Public Sub New(selectCommand As SqlCeCommand)
            Me.SelectCommand = selectCommand
        End Sub

        ' The base class's Fill(DataTable) overloads end here: each table gets the rows of command.
        Protected Overrides Function Fill(dataTables() As DataTable, startRecord As Integer, maxRecords As Integer, command As IDbCommand, behavior As CommandBehavior) As Integer
            Dim n = 0
            For Each table In dataTables
                n += FillTable(table, DirectCast(command, SqlCeCommand))
            Next
            Return n
        End Function

        Private Function FillTable(table As DataTable, command As SqlCeCommand) As Integer
            If command Is Nothing OrElse command.Connection Is Nothing Then Throw New InvalidOperationException("Fill needs a SelectCommand with a connection.")
            Dim connection = command.Connection
            Dim opened = connection.State <> ConnectionState.Open
            If opened Then connection.Open()
            Try
                Using cmd = command.ToSqlite(), r = cmd.ExecuteReader()
                    Dim columns(r.FieldCount - 1) As DataColumn
                    For i = 0 To r.FieldCount - 1
                        columns(i) = table.Columns(r.GetName(i))
                        If columns(i) Is Nothing Then columns(i) = table.Columns.Add(r.GetName(i), SqliteValues.ColumnType(r, i))
                    Next
                    Dim count = 0
                    table.BeginLoadData()
                    Try
                        While r.Read()
                            ' Nothing leaves a column the result does not give at its default.
                            Dim values(table.Columns.Count - 1) As Object
                            For i = 0 To columns.Length - 1
                                values(columns(i).Ordinal) = SqliteValues.ConvertTo(SqliteValues.Raw(r, i), columns(i).DataType)
                            Next
                            table.LoadDataRow(values, AcceptChangesDuringFill)
                            count += 1
                        End While
                    Finally
                        table.EndLoadData()
                    End Try
                    Return count
                End Using
            Catch ex As SqliteException
                Throw SqlCeException.Wrap(ex)
            Finally
                If opened Then connection.Close()
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Reads stored values back. SQLite keeps each value as a number, a text or bytes whatever the
    ''' column was declared with ("bit", "int", "datetime"...): a column only prefers numbers, so
    ''' "1" inserted into a bit column is kept as 1 but "True" or "" stay text, and dates are text.
    ''' Mono.Data.Sqlite's GetValue would turn such texts into 0 or fail, so the stored value is
    ''' read as it is and converted here, the way SQL Server converts texts:
    ''' - Boolean: a number is True unless 0; texts "True"/"False" (any case), numbers, "" = False.
    ''' - numbers: texts in invariant form first ("12.5"), then in the current culture ("12,5");
    '''   "" = 0, "True"/"False" = 1/0.
    ''' - DateTime: "yyyy-MM-dd..." texts (how DateTime parameters are stored) in invariant form,
    '''   others in the current culture first; "" = DBNull.
    ''' - String: numbers in invariant form ("12.5").
    ''' A value that will not convert raises SqlCeException with NativeError 20 (SQLITE_MISMATCH).
    ''' </summary>
    Friend Module SqliteValues

        ''' <summary>The column's declared type as .NET type (Object when unknown).</summary>
        Function ColumnType(r As SqliteDataReader, i As Integer) As Type
            Dim t = r.GetFieldType(i)
            Return If(t Is Nothing OrElse t Is GetType(DBNull), GetType(Object), t)
        End Function

        ''' <summary>The stored value: DBNull, a Double, a String, or what GetValue gives.</summary>
        Function Raw(r As SqliteDataReader, i As Integer) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            ' Without a declared type (an expression such as count(*)) GetValue gives the stored value.
            If r.GetDataTypeName(i) = "" Then Return r.GetValue(i)
            Dim code = Type.GetTypeCode(ColumnType(r, i))
            If code <> TypeCode.DateTime AndAlso (code < TypeCode.Boolean OrElse code > TypeCode.Decimal) Then Return r.GetValue(i)
            ' The reader throws InvalidCastException when asked for a number stored as text and the
            ' other way round: dates are expected as text, the rest as numbers.
            Dim textFirst = (code = TypeCode.DateTime)
            Try
                Return If(textFirst, CObj(r.GetString(i)), r.GetDouble(i))
            Catch ex As InvalidCastException
            End Try
            Try
                Return If(textFirst, CObj(r.GetDouble(i)), r.GetString(i))
            Catch ex As InvalidCastException
                Return r.GetValue(i)
            End Try
        End Function

        ''' <summary>value as an instance of target (DBNull stays DBNull).</summary>
        Function ConvertTo(value As Object, target As Type) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            If target Is GetType(Object) OrElse target.IsInstanceOfType(value) Then Return value
            Dim inv = CultureInfo.InvariantCulture
            Dim text = TryCast(value, String)
            If text IsNot Nothing Then text = text.Trim()
            Try
                Dim code = Type.GetTypeCode(target)
                Select Case code
                    Case TypeCode.String
                        Return Convert.ToString(value, inv)
                    Case TypeCode.Boolean
                        If text Is Nothing Then Return Convert.ToDouble(value, inv) <> 0
                        Return text <> "" AndAlso ParseNumber(text) <> 0
                    Case TypeCode.SByte To TypeCode.Decimal
                        If text IsNot Nothing Then value = If(text = "", 0, ParseNumber(text))
                        Return Convert.ChangeType(value, target, inv)
                    Case TypeCode.DateTime
                        If text Is Nothing Then Return Convert.ToDateTime(value, inv) ' a number: fails
                        If text = "" Then Return DBNull.Value
                        Dim d As DateTime
                        Dim first As CultureInfo = If(text Like "####-*", inv, CultureInfo.CurrentCulture)
                        If DateTime.TryParse(text, first, DateTimeStyles.None, d) Then Return d
                        Return DateTime.Parse(text, inv)
                    Case Else
                        Return Convert.ChangeType(value, target, inv)
                End Select
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Throw New SqlCeException(String.Format("The stored value '{0}' does not convert to {1}.", value, target.Name), SqlCeException.Mismatch, ex)
            End Try
        End Function

        ''' <summary>A number from a text: invariant form, then the current culture; True/False = 1/0.</summary>
        Private Function ParseNumber(text As String) As Double
            Dim d As Double, b As Boolean
            If Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            If Double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return d
            If Boolean.TryParse(text, b) Then Return If(b, 1, 0)
            Throw New FormatException("Not a number: " & text)
        End Function
    End Module

End Namespace
