Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe

' Table adapters of MovPalmDataSet, in the shape of Visual Studio's generated ones (one
' component per adapter, a Connection on the local database, Fill methods that clear the table
' first, scalar queries returning Nullable), but holding only the queries the program calls.
' They read the local database (Cfg.sDblocale) with its tables as crea_tabelle_sdf creates them
' and the imports fill them. Where the dataset names a column otherwise, the query aliases it.
' Every value goes in as a parameter.
Namespace MovPalmDataSetTableAdapters

    ''' <summary>
    ''' Plumbing shared by the adapters: builds a command with its parameters, opens the
    ''' connection only when it is closed and closes it again afterwards, as the generated
    ''' adapters do.
    ''' </summary>
    Friend NotInheritable Class LocalDb

        ''' <summary>
        ''' The only constructor is private and every member is Shared, so no LocalDb instance can
        ''' be created; adapters call its members through the class name.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Each call builds a new, unopened connection from the connection string in Cfg.sDblocale.
        ''' The Connection property of LocalTableAdapter calls it once per adapter and keeps the
        ''' result, so two adapters share a connection only when one is assigned through that
        ''' property.
        ''' </summary>
        Friend Shared Function NewConnection() As SqlCeConnection
            Return New SqlCeConnection(Cfg.sDblocale)
        End Function

        ''' <summary>args holds name/value pairs: "@name", value, ... Nothing goes in as DBNull.</summary>
        Private Shared Function NewCommand(ByVal connection As SqlCeConnection, ByVal sql As String, ByVal args() As Object) As SqlCeCommand
            ' The command is bound to the caller's connection but does not open it; NewCommand is
            ' only called inside the work delegates passed to WithOpenConnection, which open the
            ' connection first.
            Dim command As New SqlCeCommand(sql, connection)
            ' Stepping by 2 pairs each name with the value after it. For args = {"@a", 1, "@b",
            ' Nothing}, i takes the values 0 and 2, adding @a = 1 and @b = DBNull. With an odd
            ' count such as {"@a", 1, "@b"} the bound is 1, so only i = 0 runs and the trailing
            ' name is skipped. An empty array gives a bound of -2 and adds no parameter.
            For i As Integer = 0 To args.Length - 2 Step 2
                Dim value As Object = args(i + 1)
                ' A Nullable(Of Date) with no value boxes to Nothing, so Insert1's data argument
                ' reaches this line as Nothing and is written to the column as SQL NULL.
                If value Is Nothing Then value = Global.System.DBNull.Value
                ' AddWithValue lets the provider infer the parameter type from the value's .NET
                ' type. CStr is needed because the names travel in the same Object array as the
                ' values.
                command.Parameters.AddWithValue(CStr(args(i)), value)
            Next
            ' The caller owns the returned command; Fill, Scalar and Execute each wrap it in
            ' Using, so it is disposed once the query returns or throws.
            Return command
        End Function

        ''' <summary>
        ''' Runs work on the connection, opening it only when it is closed and closing it again
        ''' afterwards.
        ''' </summary>
        Private Shared Function WithOpenConnection(Of T)(ByVal connection As SqlCeConnection, ByVal work As Global.System.Func(Of T)) As T
            ' The state is read before anything is opened, so the method knows whether it opened
            ' the connection itself. A connection the caller left open stays open afterwards, and
            ' one that was closed is closed again.
            Dim wasClosed As Boolean = (connection.State <> Global.System.Data.ConnectionState.Open)
            If wasClosed Then
                ' Open sits outside the Try, so if opening throws, the Finally block does not run
                ' and nothing tries to close a connection that never opened.
                connection.Open()
            End If
            Try
                ' The delegate's return value becomes the method's result unchanged. An exception
                ' from the query propagates to the caller after Finally has run.
                Return work()
            Finally
                ' Closing in Finally puts the connection back in its earlier state even when the
                ' query fails, so a failed Fill does not leave the adapter's connection open.
                If wasClosed Then
                    connection.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Fills table with the rows of sql and returns their number. Columns the table lacks are
        ''' added (the adapter's default MissingSchemaAction), so plain DataTables work too.
        ''' </summary>
        Friend Shared Function Fill(ByVal connection As SqlCeConnection, ByVal table As Global.System.Data.DataTable, ByVal clearBeforeFill As Boolean, ByVal sql As String, ByVal ParamArray args() As Object) As Integer
            ' The table is cleared before the connection is opened. If opening or the query then
            ' fails, the table is left empty rather than holding the rows of the previous fill.
            If clearBeforeFill Then
                table.Clear()
            End If
            ' The lambda captures connection, sql and args, so the command is built and the data
            ' adapter created only after WithOpenConnection has opened the connection.
            Return WithOpenConnection(connection, Function()
                                                      ' A single Using statement disposes both the command
                                                      ' and the data adapter when Fill returns or throws.
                                                      Using command As SqlCeCommand = NewCommand(connection, sql, args), adapter As New SqlCeDataAdapter(command)
                                                          ' SqlCeDataAdapter.Fill returns the number of rows
                                                          ' it added or refreshed, and that count becomes the
                                                          ' return value of every Fill-style adapter method.
                                                          ' With clearBeforeFill False, the new rows join
                                                          ' those already in the table.
                                                          Return adapter.Fill(table)
                                                      End Using
                                                  End Function)
        End Function

        ''' <summary>First column of the first row; Nothing when there is no row or it is NULL.</summary>
        Friend Shared Function Scalar(ByVal connection As SqlCeConnection, ByVal sql As String, ByVal ParamArray args() As Object) As Object
            ' ExecuteScalar gives Nothing when the query returns no row, and DBNull.Value when the
            ' first column is NULL, as with MAX over an empty table. The test below folds both
            ' cases into Nothing.
            Dim value As Object = WithOpenConnection(connection, Function()
                                                                     Using command As SqlCeCommand = NewCommand(connection, sql, args)
                                                                         Return command.ExecuteScalar()
                                                                     End Using
                                                                 End Function)
            ' DBNull.Value is a single shared instance, so a reference comparison with Is is
            ' enough to detect a NULL.
            If value Is Global.System.DBNull.Value Then
                Return Nothing
            End If
            Return value
        End Function

        ''' <summary>
        ''' Used for the COUNT(*) and MAX queries. A missing or NULL result becomes a Nullable
        ''' without a value rather than 0, so callers can tell "no value" apart from zero.
        ''' </summary>
        Friend Shared Function ScalarInteger(ByVal connection As SqlCeConnection, ByVal sql As String, ByVal ParamArray args() As Object) As Global.System.Nullable(Of Integer)
            Dim value As Object = Scalar(connection, sql, args)
            If value Is Nothing Then
                Return New Global.System.Nullable(Of Integer)()
            End If
            ' CInt converts the boxed number the provider returns; a value outside the Integer
            ' range throws OverflowException instead of being truncated.
            Return New Global.System.Nullable(Of Integer)(CInt(value))
        End Function

        ''' <summary>Runs an INSERT/UPDATE/DELETE and returns the number of rows it touched.</summary>
        Friend Shared Function Execute(ByVal connection As SqlCeConnection, ByVal sql As String, ByVal ParamArray args() As Object) As Integer
            ' ExecuteNonQuery returns the number of rows affected, which lets Delete1 and Insert1
            ' report 0 when, for example, no row matched the idInvio given.
            Return WithOpenConnection(connection, Function()
                                                      Using command As SqlCeCommand = NewCommand(connection, sql, args)
                                                          Return command.ExecuteNonQuery()
                                                      End Using
                                                  End Function)
        End Function
    End Class

    ''' <summary>
    ''' What every adapter has, as in the generated ones: a component with a Connection on the
    ''' local database and ClearBeforeFill for its Fill methods.
    ''' </summary>
    Public MustInherit Class LocalTableAdapter
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' Stays Nothing until the Connection getter first runs, so an adapter that never runs a
        ''' query never builds a connection.
        ''' </summary>
        Private _connection As SqlCeConnection
        ''' <summary>
        ''' Starts as True, so each Fill-style method replaces the rows already in the table.
        ''' Setting it to False makes successive fills add to those rows.
        ''' </summary>
        Private _clearBeforeFill As Boolean = True

        ''' <summary>
        ''' The property is Friend, so only code in this assembly can read or swap the connection.
        ''' Assigning Nothing makes the next Get build a fresh one.
        ''' </summary>
        Friend Property Connection() As SqlCeConnection
            Get
                ' The first Get creates the connection and later calls return the same object.
                ' Every query of one adapter therefore goes through one connection, which
                ' WithOpenConnection opens and closes around each call.
                If (Me._connection Is Nothing) Then Me._connection = LocalDb.NewConnection()
                Return Me._connection
            End Get
            Set(ByVal value As SqlCeConnection)
                Me._connection = value
            End Set
        End Property

        ''' <summary>
        ''' Every Fill-style method in the subclasses passes this value on, including the Filtro,
        ''' Componenti_Barcode, Configura and Cerca methods, not only the ones named Fill.
        ''' </summary>
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class A_ArticoliTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>
        ''' The SELECT text ends at the FROM clause, so each method below appends its own WHERE and
        ''' ORDER BY. The sort uses the database column CodiceArticolo, not its alias Articolo.
        ''' </summary>
        Private Const SelectA_Articoli As String = "SELECT idArticolo AS IdArticolo, CodiceArticolo AS Articolo, " & _
            "DescrizioneArticolo AS DescrizioneArticolo, idFamiglia AS IdFamiglia FROM A_Articoli"

        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.A_ArticoliDataTable) As Integer
            ' Without a filter the whole A_Articoli table is read, sorted by article code.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectA_Articoli & " ORDER BY CodiceArticolo")
        End Function

        ''' <summary>articolo is a LIKE pattern, as Frm_Articoli builds it ("AB%" or "%AB%").</summary>
        Public Overridable Overloads Function FiltroArticolo(ByVal dataTable As MovPalmDataSet.A_ArticoliDataTable, ByVal articolo As String) As Integer
            ' The pattern is passed through unchanged, and the wildcards come from the caller. A
            ' value with no % therefore behaves as an exact match on the code.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectA_Articoli & _
                " WHERE CodiceArticolo LIKE @articolo ORDER BY CodiceArticolo", "@articolo", articolo)
        End Function

        ''' <summary>
        ''' Same as FiltroArticolo, but the pattern is tested against the description while the
        ''' order stays by code.
        ''' </summary>
        Public Overridable Overloads Function FiltroDescrizione(ByVal dataTable As MovPalmDataSet.A_ArticoliDataTable, ByVal descrizione As String) As Integer
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectA_Articoli & _
                " WHERE DescrizioneArticolo LIKE @descrizione ORDER BY CodiceArticolo", "@descrizione", descrizione)
        End Function

        ''' <summary>
        ''' Both patterns must match. With articolo "AB%" and descrizione "%COTONE%", only articles
        ''' whose code starts with AB and whose description contains COTONE are kept.
        ''' </summary>
        Public Overridable Overloads Function FiltroArticoloDescrizione(ByVal dataTable As MovPalmDataSet.A_ArticoliDataTable, ByVal articolo As String, ByVal descrizione As String) As Integer
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectA_Articoli & _
                " WHERE CodiceArticolo LIKE @articolo AND DescrizioneArticolo LIKE @descrizione ORDER BY CodiceArticolo", _
                "@articolo", articolo, "@descrizione", descrizione)
        End Function

        ''' <summary>
        ''' COUNT(*) always returns one row, so the result has a value whenever the query succeeds:
        ''' 0 for an empty table.
        ''' </summary>
        Public Overridable Overloads Function ContaRighe() As Global.System.Nullable(Of Integer)
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT COUNT(*) FROM A_Articoli")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class A_ColoriTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>
        ''' Same layout as the articles query: the base SELECT has no filter or order, and each
        ''' method appends them. idArticolo is read, but none of these methods filters on it.
        ''' </summary>
        Private Const SelectA_Colori As String = "SELECT idColore AS Id, CodiceColore AS Colore, " & _
            "DescrizioneColore AS Descrizione, idArticolo AS idArticolo FROM A_Colori"

        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.A_ColoriDataTable) As Integer
            ' Reads every colour, ordered by colour code.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectA_Colori & " ORDER BY CodiceColore")
        End Function

        ''' <summary>colore is a LIKE pattern, as Frm_Colori builds it ("RO%" or "%RO%").</summary>
        Public Overridable Overloads Function FiltroColore(ByVal dataTable As MovPalmDataSet.A_ColoriDataTable, ByVal colore As String) As Integer
            ' The pattern goes in unchanged; with no % in it, only that exact colour code matches.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectA_Colori & _
                " WHERE CodiceColore LIKE @colore ORDER BY CodiceColore", "@colore", colore)
        End Function

        Public Overridable Overloads Function FiltroDescrizione(ByVal dataTable As MovPalmDataSet.A_ColoriDataTable, ByVal descrizione As String) As Integer
            ' Matches on the description but still orders by colour code, so the list order is the
            ' same as in Fill.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectA_Colori & _
                " WHERE DescrizioneColore LIKE @descrizione ORDER BY CodiceColore", "@descrizione", descrizione)
        End Function

        Public Overridable Overloads Function FiltroColoreDescrizione(ByVal dataTable As MovPalmDataSet.A_ColoriDataTable, ByVal colore As String, ByVal descrizione As String) As Integer
            ' Both patterns must match, as in FiltroArticoloDescrizione.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectA_Colori & _
                " WHERE CodiceColore LIKE @colore AND DescrizioneColore LIKE @descrizione ORDER BY CodiceColore", _
                "@colore", colore, "@descrizione", descrizione)
        End Function

        Public Overridable Overloads Function ContaRighe() As Global.System.Nullable(Of Integer)
            ' Returns 0 for an empty table, never a Nullable without a value, because COUNT(*)
            ' always yields one row.
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT COUNT(*) FROM A_Colori")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class A_CausaliTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.A_CausaliDataTable) As Integer
            ' No ORDER BY, so the rows come in whatever order the database returns them.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT idCausale, CodiceCausale, DescrizioneCausale FROM A_Causali")
        End Function

        Public Overridable Overloads Function ContaRighe() As Global.System.Nullable(Of Integer)
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT COUNT(*) FROM A_Causali")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class A_FamiglieTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.A_FamiglieDataTable) As Integer
            ' Only code and description are read, with no id column, unlike the other lookup
            ' tables here; the aliases give Famiglia and Descrizione.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT CodiceFamiglia AS Famiglia, DescrizioneFamiglia AS Descrizione FROM A_Famiglie")
        End Function

        Public Overridable Overloads Function ContaRighe() As Global.System.Nullable(Of Integer)
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT COUNT(*) FROM A_Famiglie")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class A_MagazziniTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.A_MagazziniDataTable) As Integer
            ' No ORDER BY, so callers cannot rely on the order of warehouses.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT idMagazzino, CodiceMagazzino, DescrizioneMagazzino FROM A_Magazzini")
        End Function

        Public Overridable Overloads Function ContaRighe() As Global.System.Nullable(Of Integer)
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT COUNT(*) FROM A_Magazzini")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class A_VelocizzaTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.A_VelocizzaDataTable) As Integer
            ' All seven columns are read by name, with no filter, so the table receives every row
            ' of A_Velocizza.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT codice, descrizione, sigla_mandato, utente, causale, magazzino_in, magazzino_out FROM A_Velocizza")
        End Function

        Public Overridable Overloads Function ContaRighe() As Global.System.Nullable(Of Integer)
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT COUNT(*) FROM A_Velocizza")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class A_TelaiTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.A_TelaiDataTable) As Integer
            ' Every loom of every supplier; Fill_Fornitore narrows the rows to one supplier.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, "SELECT telaio, fornitore FROM A_Telai")
        End Function

        ''' <summary>
        ''' The looms of one supplier (Frm_InvioRientro passes the 6-character warehouse code).
        ''' Trailing blanks are ignored on both sides, as SQL Server compares nchar codes.
        ''' </summary>
        Public Overridable Overloads Function Fill_Fornitore(ByVal dataTable As MovPalmDataSet.A_TelaiDataTable, ByVal fornitore As String) As Integer
            ' With RTRIM on both sides, a code padded to six characters such as "AB    " matches a
            ' stored "AB", and the reverse.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT telaio, fornitore FROM A_Telai WHERE RTRIM(fornitore) = RTRIM(@fornitore)", "@fornitore", fornitore)
        End Function

        Public Overridable Overloads Function ContaRighe() As Global.System.Nullable(Of Integer)
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT COUNT(*) FROM A_Telai")
        End Function
    End Class

    ''' <summary>The local queue of records that could not be sent to Bradaren.</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ConnessioneAssenteBradarenTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>In idInvio order, the order the records were queued in.</summary>
        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.ConnessioneAssenteBradarenDataTable) As Integer
            ' With ClearBeforeFill left True, the table ends up holding exactly the current queue.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT idInvio, record, data FROM ConnessioneAssenteBradaren ORDER BY idInvio")
        End Function

        Public Overridable Overloads Function NumRigheTab() As Global.System.Nullable(Of Integer)
            ' A result of 0 means the queue is empty.
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT COUNT(*) FROM ConnessioneAssenteBradaren")
        End Function

        ''' <summary>The highest idInvio queued; Nothing when the queue is empty.</summary>
        Public Overridable Overloads Function maxvalue() As Global.System.Nullable(Of Long)
            ' MAX over an empty table yields NULL, which Scalar turns into Nothing, so the result
            ' has no value instead of 0.
            Dim value As Object = LocalDb.Scalar(Me.Connection, "SELECT MAX(idInvio) FROM ConnessioneAssenteBradaren")
            If value Is Nothing Then
                Return New Global.System.Nullable(Of Long)()
            End If
            ' CLng is used instead of ScalarInteger because this method returns a Nullable(Of
            ' Long); it converts whatever numeric type the column has.
            Return New Global.System.Nullable(Of Long)(CLng(value))
        End Function

        Public Overridable Overloads Function Delete1(ByVal idInvio As Integer) As Integer
            ' Returns the number of rows removed, which is 0 when no queued record has that
            ' idInvio.
            Return LocalDb.Execute(Me.Connection, "DELETE FROM ConnessioneAssenteBradaren WHERE idInvio = @idInvio", "@idInvio", idInvio)
        End Function

        Public Overridable Overloads Function Insert1(ByVal idInvio As Integer, ByVal record As String, ByVal data As Global.System.Nullable(Of Date)) As Integer
            ' idInvio comes from the caller and is not generated here. A data argument without a
            ' value is stored as NULL.
            Return LocalDb.Execute(Me.Connection, _
                "INSERT INTO ConnessioneAssenteBradaren (idInvio, record, data) VALUES (@idInvio, @record, @data)", _
                "@idInvio", idInvio, "@record", record, "@data", data)
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SistemaTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.SistemaDataTable) As Integer
            ' Reads every Sistema row with no filter, with its columns listed by name.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT Ditta, Sigla, TipoPezza, Data_aggiornamento, Aggiornamento, Articoli_Bradaren, Colori_Bradaren, " & _
                "Controllo_Attivato, BarcodePezza, BarcodeUbicazione, CausaleConsumo, PezzaAlternativa, PrelievoChkDispo, " & _
                "InvioFilatiTess, VenditaPezzePerc, PezzaDa8a7 FROM Sistema")
        End Function
    End Class

    ''' <summary>Read by column index in trova_utente: 0 idUtente, 1 CodiceUtente, 2 Password, 4 idUtenteBradaren, 5 stampante.</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class UtentiTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Fill(ByVal dataTable As MovPalmDataSet.UtentiDataTable) As Integer
            ' DescrizioneUtente is at index 3, between Password and idUtenteBradaren. Moving any
            ' column in this list shifts the indices that trova_utente reads.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT idUtente, CodiceUtente, Password, DescrizioneUtente, idUtenteBradaren, stampante FROM Utenti")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class TipoOperazioneTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>The highest operation id: the upper bound of the arrays indexed by operation id.</summary>
        Public Overridable Overloads Function numero_operazioni() As Global.System.Nullable(Of Integer)
            ' The CAST makes MAX compare numbers, so ids 9 and 10 give 10, where a text MAX would
            ' give 9. An empty table gives a result with no value.
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT MAX(CAST(idTipoOperazione AS int)) FROM TipoOperazione")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class TipoMovimentoTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>The highest movement id: the upper bound of the arrays indexed by movement id.</summary>
        Public Overridable Overloads Function numero_movimenti() As Global.System.Nullable(Of Integer)
            ' Same numeric MAX as numero_operazioni, applied to TipoMovimento; an empty table
            ' gives no value.
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT MAX(CAST(idTipoMovimento AS int)) FROM TipoMovimento")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class TipoOperazioneBarcodeTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>The barcode layout of an operation and movement; Nothing when none is set.</summary>
        Public Overridable Overloads Function IdBarcode(ByVal idTipoOperazione As Integer, ByVal idTipoMovimento As Integer) As Global.System.Nullable(Of Integer)
            ' When no row matches, ExecuteScalar returns Nothing and the result has no value. When
            ' several rows match, only the idBarcode of the first is returned.
            Return LocalDb.ScalarInteger(Me.Connection, _
                "SELECT idBarcode FROM TipoOperazioneBarcode WHERE IdTipoOperazione = @idTipoOperazione AND IdTipoMovimento = @idTipoMovimento", _
                "@idTipoOperazione", idTipoOperazione, "@idTipoMovimento", idTipoMovimento)
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class TipoBarcodeTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>
        ''' The layout row of one barcode. tipo_barcode reads it by position: 1 to 7 the field
        ''' lengths, num_campo the number of fields.
        ''' </summary>
        Public Overridable Overloads Function Componenti_Barcode(ByVal dataTable As MovPalmDataSet.TipoBarcodeDataTable, ByVal idBarcode As Integer) As Integer
            ' With ClearBeforeFill on, the table holds only the rows of the requested idBarcode
            ' after the call. The alias renames Num_campo to num_campo for the dataset.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT idBarcode, lun_campo1, lun_campo2, lun_campo3, lun_campo4, lun_campo5, lun_campo6, lun_campo7, " & _
                "Num_campo AS num_campo FROM TipoBarcode WHERE idBarcode = @idBarcode", "@idBarcode", idBarcode)
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GestioneCampiTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>The field settings of one operation, movement and user (configura_form).</summary>
        Public Overridable Overloads Function Configura(ByVal dataTable As MovPalmDataSet.GestioneCampiDataTable, ByVal idTipoOperazione As Integer, ByVal idTipoMovimento As Integer, ByVal idUtente As Integer) As Integer
            ' All three ids must match, so a user with no settings for that operation and movement
            ' gets an empty table, and the return value is 0.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT idTipoOperazione, idTipoMOvimento AS idTipoMovimento, idUtente, Campo, Flag_Visualizza AS Flag_visualizza, " & _
                "Flag_Digita AS Flag_digita, Flag_Set AS Flag_set, Flag_MostraDescrizione, Default1, Default2 FROM GestioneCampi " & _
                "WHERE idTipoOperazione = @idTipoOperazione AND idTipoMOvimento = @idTipoMovimento AND idUtente = @idUtente", _
                "@idTipoOperazione", idTipoOperazione, "@idTipoMovimento", idTipoMovimento, "@idUtente", idUtente)
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class InvioRientroTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>
        ''' The three-id filter is already part of the shared SELECT, so Fill_Descrizione can only
        ''' narrow it further by appending AND conditions.
        ''' </summary>
        Private Const SelectInvioRientro As String = "SELECT idTipoOperazione, idTipoMovimento, descrizione, data_mandato, " & _
            "sigla_mandato, causale, nome_stored, magazzino_in, idUtente, telaio, modifica FROM InvioRientro " & _
            "WHERE idTipoOperazione = @idTipoOperazione AND idTipoMovimento = @idTipoMovimento AND idUtente = @idUtente"

        Public Overridable Overloads Function Fill_OperazioneMovimentoUtente(ByVal dataTable As MovPalmDataSet.InvioRientroDataTable, ByVal idTipoOperazione As Integer, ByVal idTipoMovimento As Integer, ByVal idUtente As Integer) As Integer
            ' Returns the rows for one operation, movement and user; the result is 0 when none
            ' exists.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectInvioRientro, _
                "@idTipoOperazione", idTipoOperazione, "@idTipoMovimento", idTipoMovimento, "@idUtente", idUtente)
        End Function

        ''' <summary>The row of one description (the text chosen in Frm_InvioRientro's list).</summary>
        Public Overridable Overloads Function Fill_Descrizione(ByVal dataTable As MovPalmDataSet.InvioRientroDataTable, ByVal idTipoOperazione As Integer, ByVal idTipoMovimento As Integer, ByVal idUtente As Integer, ByVal descrizione As String) As Integer
            ' RTRIM on both sides lets a description chosen from a padded list match the stored
            ' text, and the reverse.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, SelectInvioRientro & _
                " AND RTRIM(descrizione) = RTRIM(@descrizione)", _
                "@idTipoOperazione", idTipoOperazione, "@idTipoMovimento", idTipoMovimento, "@idUtente", idUtente, _
                "@descrizione", descrizione)
        End Function
    End Class

    ''' <summary>
    ''' The operations enabled for a user (TipoOperazioneUtente). Columns in the order
    ''' cerca_operazioni_abilitate reads them: 0 id, 1 description, 2 code.
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class Operazioni_AbilitateTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Cerca_Operazioni_Abilitate(ByVal dataTable As MovPalmDataSet.Operazioni_AbilitateDataTable, ByVal idUtente As Integer) As Integer
            ' The inner join keeps only operations that have a TipoOperazioneUtente row for this
            ' user. Ordering by id keeps the list in the same order on every call.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT o.idTipoOperazione AS idTipoOperazione, o.DescrizioneTipoOperazione AS DescrizioneTipoOperazione, " & _
                "o.CodiceTipoOperazione AS CodiceTipoOperazione FROM TipoOperazione o " & _
                "INNER JOIN TipoOperazioneUtente u ON u.idTipoOperazione = o.idTipoOperazione " & _
                "WHERE u.idUtente = @idUtente ORDER BY o.idTipoOperazione", "@idUtente", idUtente)
        End Function
    End Class

    ''' <summary>
    ''' The movements of an operation that a user may run: those with a GestioneCampi row for that
    ''' operation and user, each once. Columns in the order cerca_movimenti_abilitati reads them:
    ''' 0 id, 1 code, 2 description.
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class Movimenti_AbilitatiTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Cerca_movimenti_abilitati(ByVal dataTable As MovPalmDataSet.Movimenti_AbilitatiDataTable, ByVal idTipoOperazione As Integer, ByVal idUtente As Integer) As Integer
            ' GestioneCampi holds one row per field (Campo), so the join returns each movement
            ' once for every configured field. DISTINCT collapses these duplicates, and the ORDER
            ' BY uses the select alias idTipoMovimento.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT DISTINCT m.idTipoMovimento AS idTipoMovimento, m.CodiceTipoMovimento AS CodiceTipoMovimento, " & _
                "m.DescrizioneTipoMovimento AS DescrizioneTipoMovimento FROM TipoMovimento m " & _
                "INNER JOIN GestioneCampi g ON g.idTipoMOvimento = m.idTipoMovimento " & _
                "WHERE g.idTipoOperazione = @idTipoOperazione AND g.idUtente = @idUtente ORDER BY idTipoMovimento", _
                "@idTipoOperazione", idTipoOperazione, "@idUtente", idUtente)
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SiglaMandatoTableAdapter
        Inherits LocalTableAdapter

        ''' <summary>The mandate letter of an operation and movement (column 0).</summary>
        Public Overridable Overloads Function Find_Mandato(ByVal dataTable As MovPalmDataSet.SiglaMandatoDataTable, ByVal idTipoOperazione As Integer, ByVal idTipoMovimento As Integer) As Integer
            ' The table is empty when no letter is set for that operation and movement, so callers
            ' that read column 0 of the first row need at least one row.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, _
                "SELECT SiglaMandato, IdTipoOperazione AS idTipoOperazione, idTipoMOvimento AS idTipoMovimento FROM SiglaMandato " & _
                "WHERE IdTipoOperazione = @idTipoOperazione AND idTipoMOvimento = @idTipoMovimento", _
                "@idTipoOperazione", idTipoOperazione, "@idTipoMovimento", idTipoMovimento)
        End Function
    End Class

    ''' <summary>
    ''' Tab_Appoggio holds the result of the last hub look-up pulled through RDA; its columns
    ''' change with the procedure, so Fill takes any DataTable and brings every column along.
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class Tab_AppoggioTableAdapter
        Inherits LocalTableAdapter

        Public Overridable Overloads Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            ' SELECT * together with a plain DataTable means the table takes whatever columns
            ' Tab_Appoggio has at the moment of the call.
            Return LocalDb.Fill(Me.Connection, dataTable, Me.ClearBeforeFill, "SELECT * FROM Tab_Appoggio")
        End Function

        Public Overridable Overloads Function Numero_Righe() As Global.System.Nullable(Of Integer)
            ' A result of 0 means the last look-up returned no rows.
            Return LocalDb.ScalarInteger(Me.Connection, "SELECT COUNT(*) FROM Tab_Appoggio")
        End Function
    End Class

End Namespace
