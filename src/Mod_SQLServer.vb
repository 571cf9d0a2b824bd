' Gives the program access to a SQL Server database whose connection string is Cfg.sConcentratore.
' Its routines share the module-level myConn and myCmd. apriDBSqlServer opens a new connection
' into myConn, and the import and stored-procedure routines call it first and close myConn when
' they finish. importaTabellaSqlServer copies the rows of a named SQL Server table into the table
' of the same name through the SqlCe connection conn, with one parameterised insert per row.
' eseguiStoredSqlServer turns a text such as "name v1,v2" into a procedure call through add_param,
' then either fills a DataTable or just runs the procedure. Failures go to Scrivi.WriteLine and
' messaggio, and connSenzaPassword keeps password parts out of that text.
Imports System.Data.sqlclient
Imports System.Data.SqlServerCe
Module Mod_SQLServer


    '************************************************************************************
    function apriDBSqlServer(ByVal isStart As Boolean) As Boolean
        '************************************************************************************
        Try

            ' Each call builds a new SqlConnection into the shared myConn and replaces the object
            ' it held before. The later routines run their commands on the connection opened here,
            ' so this must be called before them.
            myConn = New SqlClient.SqlConnection(Cfg.sConcentratore)
            myConn.Open()
            ' With isStart True the call only shows that the server can be reached: the connection
            ' is opened, closed at once, and True is still returned. With False it stays open for
            ' the caller, which is why importaTabellaSqlServer and eseguiStoredSqlServer pass
            ' False and close myConn themselves when they are done.
            If isStart Then myConn.Close()

        Catch exc As SqlException
            'gestione errore DBConcentratore non trovato
            Windows.Forms.Cursor.Current = Cursors.Default
            'stringa di connessione senza password per il log
            Dim connLog As String = connSenzaPassword()
            ' A SqlException, which SqlClient raises when the server cannot be reached or refuses
            ' the login, is logged as two timestamped entries. The first is the connection string
            ' with its password parts removed. The second is the full exception text, stack trace
            ' included.
            Scrivi.WriteLine(Now & vbCrLf & "conn: " & connLog)
            Scrivi.WriteLine(Now & vbCrLf & exc.ToString)
            ' Unlike the general branch below, this message is shown on every SQL failure, not
            ' just the first. It carries the password-free connection string so that the server
            ' that was tried is visible.
            messaggio(connLog & vbCrLf & exc.ToString, "ApriDBSQLServer")
            ' The caller sees False and returns without building its command.
            Return False
        Catch exc As Exception
            'gestione errore DBConcentratore non trovato
            Windows.Forms.Cursor.Current = Cursors.Default
            ' Other exceptions are always logged, whether or not a message is shown. One example
            ' is an ArgumentException from the SqlConnection constructor when the connection
            ' string is malformed.
            Scrivi.WriteLine(Now & vbCrLf & exc.ToString)
            ' errDBSql works as a once-only latch for the message: the first non-SQL failure shows
            ' it and sets the flag. Later failures are only logged while the flag stays True. No
            ' code in this module clears the flag, and the SqlException branch above neither reads
            ' it nor sets it.
            If Not errDBSql Then
                messaggio(connSenzaPassword() & vbCrLf & exc.ToString, "ApriDBSQLServer")
                errDBSql = True
            End If
            Return False
        End Try
        ' True means Open succeeded. When isStart was False, the open connection is left in myConn
        ' for the caller.
        Return True

    End Function
    '**************************************************************************************
    Function importaTabellaSqlServer(ByVal nomeTab As String) As Boolean
        '************************************************************************************

        'Questa funzione carica la tabella sul database sqlserver da aggiornare
        Dim ris As Boolean = False
        ' Copies the rows of the SQL Server table nomeTab into the table of the same name reached
        ' through conn, which this function neither opens nor closes. The result is True only when
        ' the reader was read to its end and every insert succeeded. Any exception shows a message
        ' and leaves ris False.
        Try
            ' If the connection cannot be opened, the function returns at once. apriDBSqlServer
            ' has already logged the reason, and myConn.Close below is skipped because nothing was
            ' opened.
            If Not apriDBSqlServer(False) Then
                Return False
            End If

            ris = False
            'apro il reader
            myCmd = New SqlClient.SqlCommand("select * from " & NomeTab, myConn)
            ' The whole table is read with select *, so the insert below takes its column list
            ' straight from the reader. The target table must therefore have columns with the same
            ' names.
            myCmd.CommandType = CommandType.Text
            ' The reader keeps myConn busy until it is closed. The inserts do not need myConn
            ' because they run on conn, a separate SqlCe connection.
            Dim myReader As SqlClient.SqlDataReader = myCmd.ExecuteReader()
            ' One SqlCeCommand is created for the whole import and reused for every row. Its
            ' parameters are cleared and its text rebuilt on each pass of the loop.
            Dim command As SqlCeCommand = conn.CreateCommand()

            'con il reader scorro i dati
            While myReader.Read()
                Dim i As Integer
                ' The command is reused, so clearing comes first. Without it the previous row's
                ' parameters would remain and each name would be added a second time.
                command.Parameters.Clear()
                Dim cmp1, cmp2 As String
                Dim nrecs As Integer
                ' Creo istruzione SQL.
                cmp1 = "Insert into " & NomeTab & " ("
                ' cmp1 collects the column list after the table name, and cmp2 collects the
                ' matching placeholders in the same order.
                cmp2 = ""
                ' Example: table T has columns COD and DES, and the row is (5, rosso). The loop
                ' gives cmp1 = "Insert into T (COD,DES", cmp2 = "@COD,@DES", @COD = "5" and @DES =
                ' "rosso". A comma goes in before every column except the first.
                For i = 0 To myReader.FieldCount - 1
                    If i > 0 Then
                        cmp1 &= ","
                        cmp2 &= ","
                    End If
                    cmp1 &= myReader.GetName(i)
                    ' Every value is sent as text. GetValue(i).ToString gives the string form of
                    ' numbers and dates under the current culture, and a NULL column (DBNull)
                    ' becomes an empty string rather than NULL.
                    Dim valore As String = myReader.GetValue(i).ToString
                    cmp2 = cmp2 & "@" & myReader.GetName(i)
                    ' Each parameter name is the column name with @ in front, so it matches the
                    ' placeholder added to cmp2 in the same pass.
                    command.Parameters.AddWithValue("@" & myReader.GetName(i), valore)
                Next i
                ' Closing the list gives, for the example above, Insert into T (COD,DES) VALUES
                ' (@COD,@DES).
                cmp1 &= ") VALUES (" & cmp2 & ")"
                command.CommandText = cmp1
                ' Prepare runs on every row because CommandText is reassigned on each pass, even
                ' though the text is the same for all rows of one table.
                command.Prepare()
                ' Each row is inserted on its own. Nothing here wraps the loop in a transaction,
                ' so rows already inserted stay in the target when a later row fails.
                nrecs = command.ExecuteNonQuery

            End While
            'chiudo il reader e pongo il valore di importazione tabella a true
            myReader.Close()
            ' ris becomes True only after the last row has been read and inserted, so True means
            ' every row was copied.
            ris = True

            'catturo le eccezioni
        Catch exc As SqlException
            ' The three handlers differ only in the exception type they catch. A read error on SQL
            ' Server, an insert error on SqlCe and any other failure all log the table name with
            ' the message, show the message and leave ris False.
            Scrivi.WriteLine("Importa tabella " & NomeTab & vbCrLf & exc.Message)
            messaggio(exc.Message, "importaTabella")
        Catch exc As SqlCeException
            Scrivi.WriteLine("Importa tabella " & NomeTab & vbCrLf & exc.Message)
            messaggio(exc.Message, "importaTabella")
        Catch exc As Exception
            Scrivi.WriteLine("Importa tabella " & NomeTab & vbCrLf & exc.Message)
            messaggio(exc.Message, "importaTabella")
        End Try
        ' Runs after success and after each caught exception, so myConn is released on both paths
        ' before the result is returned.
        myConn.Close()
        Return ris

    End Function

    '**************************************************************************************
    Function eseguiStoredSqlServer(ByVal sStored As String, ByRef table As DataTable) As Boolean
        '************************************************************************************
        Dim sStoredName As String = ""
        ' ris stays False unless the procedure runs to completion. sStored is either a bare
        ' procedure name or a name, one space and comma-separated values, e.g. "pezzatest 001,X".
        ' With values the procedure's result set is loaded into table; without values the
        ' procedure is only executed.
        Dim ris As Boolean = False

        Try

            ' As in importaTabellaSqlServer, a failed open ends the call before any command is
            ' built, and the Close after End Try is skipped.
            If Not apriDBSqlServer(False) Then
                Return False
            End If
            ris = False
            Dim i As Integer
            'lancia in grid
            'separo stored e parametri
            i = sStored.IndexOf(" ")
            ' param stays Nothing when sStored has no space. Any case below that reads param(0)
            ' then throws, and the general catch turns that into False.
            Dim param() As String
            If i <> -1 Then
                ' Only the first space splits the name from the values, and later spaces belong to
                ' the values. "x 'a b',c" gives the name x and the values 'a b' and c.
                sStoredName = sStored.Substring(0, i)
                Dim sparam As String = sStored.Substring(i + 1)
                ' A plain split on commas also cuts a quoted value that holds commas. The loop
                ' below joins those pieces back together.
                param = sparam.Split(","c)
                'controllo se sui parametri è separatore
redo:
                ' Each pass looks for the first piece that opens with an apostrophe but does not
                ' close with one. It joins the next piece to it, shifts the rest left, shrinks the
                ' array by one and starts over at the redo label. Example: "01,'A,B',X" splits
                ' into 01, 'A, B' and X. One pass gives 01, 'A,B' and X, and the next pass finds
                ' nothing to join.
                Dim redo As Boolean = False
                For i = 0 To param.Length - 1
                    ' Each pass joins only one comma, so 'A,B,C' takes two passes. A piece that is
                    ' a single apostrophe counts as both opening and closing, so it is never
                    ' joined. An opening piece in the last position has no next piece, so param(i
                    ' + 1) is out of range and the general catch returns False.
                    If param(i).StartsWith("'") And Not param(i).EndsWith("'") Then
                        ' With bDebugSQLServer set, the log shows the pieces before the merge,
                        ' then the header "Parametri dopo:", then the pieces after it.
                        If bDebugSQLServer Then
                            'visualizzo i parametri
                            For j As Integer = 0 To param.Length - 1
                                Scrivi.WriteLine("Param " & j.ToString & " = " & param(j))
                            Next
                            Scrivi.WriteLine("Parametri dopo:")
                        End If
                        ' The join puts back the comma that Split removed, so the rebuilt value
                        ' reads exactly as it did in sStored, quotes included. add_param removes
                        ' the quotes later.
                        param(i) = param(i) & "," & param(i + 1)
                        ' Shifting left by one overwrites the piece that was just joined. The last
                        ' slot then holds a duplicate of the former last piece.
                        For k As Integer = i + 1 To param.Length - 2
                            param(k) = param(k + 1)
                        Next
                        redo = True
                        ' ReDim Preserve drops that duplicate last slot and keeps the other pieces
                        ' in order.
                        ReDim Preserve param(param.Length - 2)
                        If bDebugSQLServer Then
                            For k As Integer = 0 To param.Length - 1
                                Scrivi.WriteLine("Param " & k.ToString & " = " & param(k))
                            Next
                        End If
                        ' Exit For and then GoTo redo restart the scan from the first piece,
                        ' because every index after i has moved down by one.
                        Exit For
                    End If
                Next
                ' The For loop reuses i, so after the final pass i equals param.Length instead of
                ' the position of the space. Split always returns at least one piece, so i is
                ' never -1 here, and the test near the end of the Try still tells the two branches
                ' apart.
                If redo Then GoTo redo
                ' The count written here is the number of values after quoted pieces have been
                ' joined.
                If bDebugSQLServer Then Scrivi.WriteLine(Now & "eseguiStoredSqlServer: " & sStored & " par.nr. " & param.Length.ToString)
            Else
                ' With no space, the whole text is the procedure name, param stays unset and i
                ' stays -1.
                sStoredName = sStored
                If bDebugSQLServer Then Scrivi.WriteLine(Now & "eseguiStoredSqlServer: " & sStored)
            End If


            ' myCmd is the module-level command and is not created here. It is pointed at the
            ' connection just opened, and its parameters are cleared so that nothing from the
            ' previous call is carried over.
            myCmd.Connection = myConn
            myCmd.CommandText = sStoredName
            ' CommandType.StoredProcedure makes SqlClient call sStoredName by name with the
            ' parameters added below, instead of treating the text as a SQL statement.
            myCmd.CommandType = CommandType.StoredProcedure

            'scrivo elenco parametri
            myCmd.Parameters.Clear()
            ' The name is matched in lower case, so "PezzaTest" and "pezzatest" pick the same
            ' layout. Each case reads the values in order, with param(0) first, and most cases
            ' then add ReturnValue-direction entries with no value. Too few values raise an index
            ' error that becomes False. Extra values are never read.
            Select Case sStoredName.ToLower
                Case "capoaddbarcode"
                    ' capoaddbarcode needs three values, for @ditta, @chiave and @barcode.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@chiave", SqlDbType.NVarChar, 20, 1, param(1))
                    add_param("@barcode", SqlDbType.NVarChar, 20, 1, param(2))
                    add_param("@return", SqlDbType.NVarChar, 20, 6, "")
                Case "capotest"
                    ' capotest and capotestunico take the same two values. capotestunico adds the
                    ' eight @tagliatt entries of capotest1 after the three entries of capotest.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@capo", SqlDbType.NVarChar, 12, 1, param(1))
                    'caricamenti
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@posizionale", SqlDbType.NVarChar, 20, 6, "")
                Case "capotest1"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@articolo", SqlDbType.NVarChar, 20, 1, param(1))
                    'caricamenti
                    add_param("@tagliatt1", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt2", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt3", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt4", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt5", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt6", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt7", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt8", SqlDbType.NVarChar, 20, 6, "")
                Case "capotestunico"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@capo", SqlDbType.NVarChar, 12, 1, param(1))
                    'caricamenti
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@posizionale", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt1", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt2", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt3", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt4", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt5", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt6", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt7", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tagliatt8", SqlDbType.NVarChar, 20, 6, "")
                Case "carrellotest"
                    ' carrellotest and clientebloccato each need two values, and each adds one
                    ' ReturnValue entry.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@carrello", SqlDbType.NVarChar, 10, 1, param(1))
                    add_param("@ubicazione", SqlDbType.NVarChar, 6, 6, "")
                Case "clientebloccato"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@cliente", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@bloccato", SqlDbType.NVarChar, 20, 6, "")
                Case "dispoconfezionescatole"
                    ' dispoconfezionescatole and datirigoordine each need three values and add
                    ' four ReturnValue entries.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@sigla", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@dispo", SqlDbType.NVarChar, 8, 1, param(2))
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@rigo", SqlDbType.NVarChar, 20, 6, "")
                Case "datirigoordine"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@numord", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@rigord", SqlDbType.NVarChar, 4, 1, param(2))
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qtaass", SqlDbType.NVarChar, 20, 6, "")
                Case "dispopezze"
                    ' The layout of dispopezze depends on the company code in sys.sSiglaDitta.
                    ' Both layouts take the same three values, but for "MAS" eight ReturnValue
                    ' entries follow, starting with @pezzafrdi2, and for any other code nine
                    ' follow, starting with @repartocdi.
                    If sys.sSiglaDitta = "MAS" Then
                        add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                        add_param("@sigla", SqlDbType.NVarChar, 1, 1, param(1))
                        add_param("@dispo", SqlDbType.NVarChar, 6, 1, param(2))
                        'caricamenti
                        add_param("@pezzafrdi2", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@confezione", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@finitomt", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@numordine", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@prgordine", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@collo", SqlDbType.NVarChar, 20, 6, "")
                    Else
                        add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                        add_param("@sigla", SqlDbType.NVarChar, 1, 1, param(1))
                        add_param("@dispo", SqlDbType.NVarChar, 6, 1, param(2))
                        'caricamenti
                        add_param("@repartocdi", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@numordine", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@prgordine", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@prgcdi", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@qtaprel", SqlDbType.NVarChar, 20, 6, "")
                    End If

                Case "dispopezze1"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@sigla", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@dispo", SqlDbType.NVarChar, 6, 1, param(2))
                    'caricamenti
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@nrpezze", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@numordine", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@prgordine", SqlDbType.NVarChar, 20, 6, "")
                Case "dispopezze2"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@sigla", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@dispo", SqlDbType.NVarChar, 6, 1, param(2))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@numordine", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@prgordine", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@prgcdi", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@pezzavenduta", SqlDbType.NVarChar, 20, 6, "")
                Case "dispopezzeass"
                    ' dispopezzeass needs five values. Its @dispo is 8 characters long, as in
                    ' dispopezzesposta and dispoconfezionescatole, against 6 in the other dispo
                    ' procedures.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@sigla", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@dispo", SqlDbType.NVarChar, 8, 1, param(2))
                    add_param("@tiporec", SqlDbType.NVarChar, 1, 1, param(3))
                    add_param("@progdfm", SqlDbType.NVarChar, 3, 1, param(4))
                    'caricamenti
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@somma", SqlDbType.NVarChar, 20, 6, "")
                Case "dispopezzesposta"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@sigla", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@dispo", SqlDbType.NVarChar, 8, 1, param(2))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@magazzino", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qualitafinito", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qualitagreggio", SqlDbType.NVarChar, 20, 6, "")
                Case "dispofilati"
                    ' dispofilati adds only its three inputs and no ReturnValue entries.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@sigla", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@dispo", SqlDbType.NVarChar, 6, 1, param(2))
                Case "disposcatole"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@sigla", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@dispo", SqlDbType.NVarChar, 6, 1, param(2))
                    'caricamenti
                    add_param("@keysdi", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@partita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@confezione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@kgnetto", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@nazione", SqlDbType.NVarChar, 20, 6, "")
                Case "cercafilatibagno"
                    ' The three cercafilati procedures differ only in their second input (bagno,
                    ' partita or ubicazione). The nine ReturnValue entries after it are the same
                    ' in all three.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@bagno", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@magazzino", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@ubicazione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 30, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@confezione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colli", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@codart", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                Case "cercafilatipartita"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@partita", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@magazzino", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@ubicazione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 30, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@confezione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colli", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@codart", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                Case "cercafilatiubicazione"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@ubicazione", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@magazzino", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@ubicazione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 30, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@confezione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colli", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@codart", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                Case "filatokg"
                    ' filatokg needs eight values, param(0) to param(7), in the order ditta,
                    ' magazzino, articolo, colore, partita, bagno, confezione, ordine.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@magazzino", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@articolo", SqlDbType.NVarChar, 8, 1, param(2))
                    add_param("@colore", SqlDbType.NVarChar, 6, 1, param(3))
                    add_param("@partita", SqlDbType.NVarChar, 6, 1, param(4))
                    add_param("@bagno", SqlDbType.NVarChar, 6, 1, param(5))
                    add_param("@confezione", SqlDbType.NVarChar, 2, 1, param(6))
                    add_param("@ordine", SqlDbType.NVarChar, 6, 1, param(7))
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@antipolavorante", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@ubicazione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@confezione", SqlDbType.NVarChar, 2, 6, "")
                    add_param("@colli", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@codart", SqlDbType.NVarChar, 20, 6, "")
                Case "filatokgmag"
                    ' filatokgmag needs four values: ditta, articolo, partita and bagno.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@articolo", SqlDbType.NVarChar, 8, 1, param(1))
                    add_param("@partita", SqlDbType.NVarChar, 6, 1, param(2))
                    add_param("@bagno", SqlDbType.NVarChar, 6, 1, param(3))
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@antipolavorante", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@ubicazione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@confezione", SqlDbType.NVarChar, 2, 6, "")
                    add_param("@colli", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@magazzino", SqlDbType.NVarChar, 20, 6, "")
                Case "filatotest"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@filato", SqlDbType.NVarChar, 12, 1, param(1))
                    add_param("@chiavechc", SqlDbType.NVarChar, 50, 6, "")
                Case "filatoubicazioni"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@articolo", SqlDbType.NVarChar, 8, 1, param(1))
                    add_param("@colore", SqlDbType.NVarChar, 6, 1, param(2))
                    add_param("@partita", SqlDbType.NVarChar, 6, 1, param(3))
                    add_param("@bagno", SqlDbType.NVarChar, 6, 1, param(4))
                    ' @tipo is an Int parameter that is given text, so the sixth value must read
                    ' as a whole number. Other text makes execution fail, and the catch returns
                    ' False.
                    add_param("@tipo", SqlDbType.Int, 0, 1, param(5))
                    'caricamenti
                    add_param("@ubicazione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@partita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                Case "fornitoretest"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@fornitore", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@conto", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@anrag", SqlDbType.NVarChar, 20, 6, "")
                Case "metriassrigoordine"
                    ' metriassrigoordine and numerobolla add only their inputs, four and two
                    ' values, and no ReturnValue entries.
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@numord", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@articolo", SqlDbType.NVarChar, 8, 1, param(2))
                    add_param("@colore", SqlDbType.NVarChar, 6, 1, param(3))
                Case "numerobolla"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@bolla", SqlDbType.NVarChar, 14, 1, param(1))
                Case "ordinicliente"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@cliente", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@conto", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@ordine", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@rigo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@tipordine", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@autoriz", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@varianterif", SqlDbType.NVarChar, 20, 6, "")
                Case "ordineconfezionescatole"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@ordine", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@rigo", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzadispofilati"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@pezza", SqlDbType.NVarChar, 6, 1, param(1))
                    ' Here @tipo takes the third value, which must also read as a whole number.
                    add_param("@tipo", SqlDbType.Int, 0, 1, param(2))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@telata", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@kg", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@cldescr", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzalibera"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@pezza", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@numordine", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@prgordine", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@forzata", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzaliberaperordine"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@pezza", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzaordini"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@pezza", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@ordine", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@dataconsegna", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@cliente", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzatest"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@pezza", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@magazzino", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@stagionema", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@ordinecliente", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@cliente", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@prezzo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@pezzatipo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qualitafinito", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qualitagreggio", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@abbuoni", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@kg", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@ubicazione", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzatestass"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@pezza", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@articolo", SqlDbType.NVarChar, 8, 1, param(2))
                    add_param("@colore", SqlDbType.NVarChar, 6, 1, param(3))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzavecchia"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    ' pezzavecchia allows 20 characters for the @pezza input, against 6 in the
                    ' other pezza procedures.
                    add_param("@pezza", SqlDbType.NVarChar, 20, 1, param(1))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzeartcol"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@articolo", SqlDbType.NVarChar, 8, 1, param(1))
                    add_param("@colore", SqlDbType.NVarChar, 6, 1, param(2))
                    ' The warehouse is optional (Frm_Assegnazione gives none): absent, it is not sent.
                    If param.Length > 3 Then add_param("@magazzino", SqlDbType.NVarChar, 6, 1, param(3))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzeassordine"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@ordine", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                Case "pezzeubicazione"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@ubicazione", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@pezza", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@magazzino", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@quantita", SqlDbType.NVarChar, 20, 6, "")
                Case "qtaassrigoordine"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@numord", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@rigord", SqlDbType.NVarChar, 4, 1, param(2))
                    'caricamenti
                    add_param("@qtaass", SqlDbType.NVarChar, 20, 6, "")
                Case "scatolalibera"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@scatola", SqlDbType.NVarChar, 20, 1, param(1))
                    'caricamenti
                    add_param("@keyscc", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@partita", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@confezione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@kgnetto", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@dispo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@stato", SqlDbType.NVarChar, 20, 6, "")
                Case "scatolaliberaperordine"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@scatola", SqlDbType.NVarChar, 20, 1, param(1))
                    'caricamenti
                    add_param("@scatola", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@magazzino", SqlDbType.NVarChar, 20, 6, "")
                Case "scatolaliberaperrientro"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    ' scatolaliberaperrientro needs four values: ditta, scatola, sigla and
                    ' ordinedispo.
                    add_param("@scatola", SqlDbType.NVarChar, 20, 1, param(1))
                    add_param("@sigla", SqlDbType.NVarChar, 20, 1, param(2))
                    add_param("@ordinedispo", SqlDbType.NVarChar, 20, 1, param(3))
                    'caricamenti
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@rigo", SqlDbType.NVarChar, 20, 6, "")
                Case "scatolaliberaperrientroordine"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@scatola", SqlDbType.NVarChar, 20, 1, param(1))
                    'caricamenti
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@rigo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@partita", SqlDbType.NVarChar, 20, 6, "")
                Case "scatolatest"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@scatola", SqlDbType.NVarChar, 20, 1, param(1))
                    'caricamenti
                    add_param("@keyscc", SqlDbType.NVarChar, 20, 6, "")
                Case "scatoleubicazione"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@ubicazione", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@scatola", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                Case "subbiogastest"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@subbio", SqlDbType.NVarChar, 10, 1, param(1))
                    'caricamenti
                    add_param("@codicesubgas", SqlDbType.NVarChar, 20, 6, "")
                Case "subbiogasupdate"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@subbio", SqlDbType.NVarChar, 10, 1, param(1))
                    ' subbiogasupdate needs five values, param(0) to param(4), followed by an Int
                    ' ReturnValue entry.
                    add_param("@fornitore", SqlDbType.NVarChar, 6, 1, param(2))
                    add_param("@data", SqlDbType.NVarChar, 8, 1, param(3))
                    add_param("@tipo", SqlDbType.NVarChar, 1, 1, param(4))
                    'caricamenti
                    add_param("@return value", SqlDbType.Int, 4, 6, "")
                Case "subbioinviotess"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@subbio", SqlDbType.NVarChar, 10, 1, param(1))
                    'caricamenti
                    add_param("@magout", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@kg", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@metri", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@descrart", SqlDbType.NVarChar, 20, 6, "")
                Case "subbiokgprelevati"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@subbio", SqlDbType.NVarChar, 10, 1, param(1))
                    add_param("@magazzino", SqlDbType.NVarChar, 20, 1, param(2))
                    add_param("@tipo", SqlDbType.Int, 0, 1, param(3))
                    ' The fourth value, as raw text and before add_param removes quotes, picks the
                    ' layout. Exactly "0" gives three ReturnValue entries. Anything else,
                    ' including a quoted '0', gives five entries, with @partita and @bagno added.
                    If param(3) = "0" Then
                        'caricamenti
                        add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@kg", SqlDbType.NVarChar, 20, 6, "")
                    Else
                        add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@partita", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                        add_param("@kg", SqlDbType.NVarChar, 20, 6, "")
                    End If
                Case "subbiorientroord"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@subbio", SqlDbType.NVarChar, 10, 1, param(1))
                    'caricamenti
                    add_param("@metri", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@magout", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@descrart", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@kg", SqlDbType.NVarChar, 20, 6, "")
                Case "subbiotest"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@subbio", SqlDbType.NVarChar, 10, 1, param(1))
                    'caricamenti
                    add_param("@magout", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@kg", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@metri", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@bagno", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@confezione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@ordine", SqlDbType.NVarChar, 20, 6, "")
                ' The three connection-test names add no parameters, so they work as a bare name.
                ' A bare name runs through ExecuteNonQuery and leaves table untouched. Given with
                ' values, the procedure's result is filled into table instead.
                Case "testconn_"
                Case "testconnprotex"
                Case "testconnbradaren"
                Case "tx2protex"
                    ' tx2protex and tx2server build the same list: six values that start with
                    ' @specula instead of @ditta, followed by an Int ReturnValue entry.
                    add_param("@specula", SqlDbType.NVarChar, 2, 1, param(0))
                    add_param("@progw2p", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@datiw2p", SqlDbType.NVarChar, 250, 1, param(2))
                    add_param("@com1w2p", SqlDbType.NVarChar, 60, 1, param(3))
                    add_param("@com2w2p", SqlDbType.NVarChar, 60, 1, param(4))
                    add_param("@utenteprotex", SqlDbType.NVarChar, 8, 1, param(5))
                    'caricamenti
                    add_param("@return value", SqlDbType.Int, 4, 6, "")
                Case "tx2server"
                    add_param("@specula", SqlDbType.NVarChar, 2, 1, param(0))
                    add_param("@progw2p", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@datiw2p", SqlDbType.NVarChar, 250, 1, param(2))
                    add_param("@com1w2p", SqlDbType.NVarChar, 60, 1, param(3))
                    add_param("@com2w2p", SqlDbType.NVarChar, 60, 1, param(4))
                    add_param("@utenteprotex", SqlDbType.NVarChar, 8, 1, param(5))
                    'caricamenti
                    add_param("@return value", SqlDbType.Int, 4, 6, "")
                Case "ubicazionecapi"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@mag", SqlDbType.NVarChar, 6, 1, param(1))
                    add_param("@ubic", SqlDbType.NVarChar, 6, 1, param(2))
                    'caricamenti
                    add_param("@articolo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@colore", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@taglia", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@qta", SqlDbType.NVarChar, 20, 6, "")
                Case "ubicazionetest"
                    add_param("@ditta", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@ubicazione", SqlDbType.NVarChar, 6, 1, param(1))
                    'caricamenti
                    add_param("@bicubicazione", SqlDbType.NVarChar, 20, 6, "")
                Case "lavinizio"
                    ' lavinizio needs ten values, param(0) to param(9), under the short names @dit
                    ' and @rep instead of @ditta. lavfine below needs eight.
                    add_param("@dit", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@rep", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@num", SqlDbType.NVarChar, 20, 1, param(2))
                    add_param("@prg", SqlDbType.NVarChar, 20, 1, param(3))
                    add_param("@mac", SqlDbType.NVarChar, 4, 1, param(4))
                    add_param("@add", SqlDbType.NVarChar, 4, 1, param(5))
                    add_param("@lavcod", SqlDbType.NVarChar, 10, 1, param(6))
                    add_param("@lavprg", SqlDbType.NVarChar, 10, 1, param(7))
                    add_param("@ladcod", SqlDbType.NVarChar, 10, 1, param(8))
                    add_param("@ladprg", SqlDbType.NVarChar, 10, 1, param(9))
                    'caricamenti
                    add_param("@return value", SqlDbType.Int, 4, 6, "")
                Case "lavfine"
                    add_param("@dit", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@rep", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@num", SqlDbType.NVarChar, 20, 1, param(2))
                    add_param("@prg", SqlDbType.NVarChar, 20, 1, param(3))
                    add_param("@mac", SqlDbType.NVarChar, 4, 1, param(4))
                    add_param("@metri", SqlDbType.NVarChar, 20, 1, param(5))
                    add_param("@chili", SqlDbType.NVarChar, 20, 1, param(6))
                    add_param("@inizio", SqlDbType.NVarChar, 20, 1, param(7))
                    'caricamenti
                    add_param("@return value", SqlDbType.Int, 4, 6, "")
                Case "lavtest"
                    ' lavtest needs four values and adds six ReturnValue entries.
                    add_param("@dit", SqlDbType.NVarChar, 3, 1, param(0))
                    add_param("@rep", SqlDbType.NVarChar, 1, 1, param(1))
                    add_param("@num", SqlDbType.NVarChar, 20, 1, param(2))
                    add_param("@prg", SqlDbType.NVarChar, 20, 1, param(3))
                    add_param("@lavorazione", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@progressivo", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@saldata", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@metri", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@chili", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@dt_fine", SqlDbType.NVarChar, 20, 6, "")
                Case "lavaperte"
                    ' lavaperte takes a single value, the @mac code.
                    add_param("@mac", SqlDbType.NVarChar, 4, 1, param(0))
                    add_param("@dsp_dit", SqlDbType.NVarChar, 3, 6, "")
                    add_param("@dsp_rep", SqlDbType.NVarChar, 1, 6, "")
                    add_param("@dsp_num", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@dsp_prg", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@dt_inizio", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@macchina", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@metri", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@chili", SqlDbType.NVarChar, 20, 6, "")
                Case "lavaperta"
                    ' lavaperta needs five values, and the @mac code comes first, before @dit.
                    add_param("@mac", SqlDbType.NVarChar, 4, 1, param(0))
                    add_param("@dit", SqlDbType.NVarChar, 3, 1, param(1))
                    add_param("@rep", SqlDbType.NVarChar, 1, 1, param(2))
                    add_param("@num", SqlDbType.NVarChar, 20, 1, param(3))
                    add_param("@prg", SqlDbType.NVarChar, 20, 1, param(4))
                    add_param("@dt_inizio", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@metri", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@chili", SqlDbType.NVarChar, 20, 6, "")

                Case "artcol"
                    ' artcol needs three values and has no @ditta: they are @mag, @art and @col.
                    add_param("@mag", SqlDbType.NVarChar, 6, 1, param(0))
                    add_param("@art", SqlDbType.NVarChar, 8, 1, param(1))
                    add_param("@col", SqlDbType.NVarChar, 6, 1, param(2))
                    add_param("@art_descr", SqlDbType.NVarChar, 50, 6, "")
                    add_param("@col_descr", SqlDbType.NVarChar, 20, 6, "")
                    add_param("@metri", SqlDbType.NVarChar, 20, 6, "")
                Case Else
                    ' An unknown name is reported with the full sStored text. The connection is
                    ' closed here because returning from inside the Try skips the Close after End
                    ' Try.
                    messaggio(sStored & " sconosciuta", "eseguiStoredSqlServer")
                    myConn.Close()
                    Return False
            End Select
            ' i is -1 only when sStored had no space. With values, the procedure's result set is
            ' loaded into table. Without values, it is only executed and table keeps its old
            ' contents.
            If i <> -1 Then
                'preparo per ritorno valori DataReader
                If bDebugSQLServer Then Scrivi.WriteLine(Now & "eseguo stored: " & sStoredName & " par.nr. " & param.Length.ToString)
                myCmd.Prepare()
                Dim adp As New SqlDataAdapter(myCmd)
                ' The adapter's SelectCommand is myCmd itself, so the 300-second timeout set here
                ' stays on myCmd for later calls too.
                adp.SelectCommand.CommandTimeout = 300
                ' table is emptied before Fill, so afterwards it holds only this call's rows. Fill
                ' puts them into columns with matching names and adds any column the table lacks.
                table.Clear()
                table.Rows.Clear()
                adp.Fill(table)
            Else
                If bDebugSQLServer Then Scrivi.WriteLine(Now & "eseguo stored: " & sStoredName)
                myCmd.ExecuteNonQuery()
            End If

            ' ris becomes True only after the fill or execution has completed without an
            ' exception.
            ris = True

        Catch exc As SqlException
            ' Both handlers show and log the procedure name and message, then log
            ' myCmd.CommandText. If the failure came before CommandText was set, for example in
            ' the merging loop, that text still belongs to the previous command.
            messaggio(sStoredName & vbCrLf & exc.Message, "eseguiStoredSqlServer")
            Scrivi.WriteLine(Now & "eseguiStoredSqlServer: " & sStoredName & vbCrLf & exc.Message)
            Scrivi.WriteLine(Now & " " & myCmd.CommandText)
            ris = False
        Catch exc As Exception
            Scrivi.WriteLine(Now & "eseguiStoredSqlServer1: " & sStoredName & vbCrLf & exc.Message)
            messaggio(sStoredName & vbCrLf & exc.Message, "eseguiStoredSqlServer")
            Scrivi.WriteLine(Now & " " & myCmd.CommandText)
            ris = False
        End Try
        ' Runs on success and after either catch, releasing myConn. The early returns above either
        ' close it themselves or never opened it.
        myConn.Close()
        ' The debug line ends with "ok" even when ris is False, so in the log it marks only the
        ' end of the call.
        If bDebugSQLServer Then Scrivi.WriteLine(Now & "eseguo stored: " & sStoredName & " ok")
        Return ris

    End Function
    '************************************************************************************
    Private Sub add_param(ByVal name As String, ByVal type As Int32, ByVal len As Int32, ByVal direction As Int32, ByVal value As String)
        '************************************************************************************
        Dim parametro As SqlClient.SqlParameter
        ' Adds to the shared myCmd, so it is meaningful only between Parameters.Clear and
        ' execution in eseguiStoredSqlServer. type is passed as a number to the overload that
        ' takes SqlDbType, and len becomes the parameter size, 0 or 4 for the Int entries.
        parametro = myCmd.Parameters.Add(name, type, len)
        ' direction is a ParameterDirection given as a number: the callers pass 1 for Input and 6
        ' for ReturnValue.
        parametro.Direction = direction
        ' An empty value leaves Value unset, which is how every ReturnValue entry is added.
        ' Otherwise every apostrophe is removed, which strips the quotes that held
        ' comma-containing values together: 'A,B' is sent as A,B. A quoted empty value '' passes
        ' the check and is sent as an empty string.
        If value <> "" Then parametro.Value = value.Replace("'", "")
    End Sub
    '************************************************************************************
    Private Function connSenzaPassword() As String
        '************************************************************************************
        'stringa di connessione senza password
        Dim connLog As String = ""
        ' Keys are trimmed and lowercased before the check, so "Password=" and " PWD=" parts
        ' are both left out. Example: "Data Source=srv;User ID=u;Password=x" gives
        ' "Data Source=srv;User ID=u;". Every kept part gets its own ";", so a trailing ";"
        ' in the source string adds one more from the empty last part.
        For Each parte As String In Cfg.sConcentratore.Split(";"c)
            ' Trim and ToLower give a copy used only for the test. The part that goes into the
            ' result keeps its original spacing and case.
            Dim chiave As String = parte.Trim.ToLower
            If Not (chiave.StartsWith("password") Or chiave.StartsWith("pwd")) Then connLog &= parte & ";"
        Next
        ' Private to this module, the result is used only for the log and message texts in
        ' apriDBSqlServer.
        Return connLog
    End Function


End Module
