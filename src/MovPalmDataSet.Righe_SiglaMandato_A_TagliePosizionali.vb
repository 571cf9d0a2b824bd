' Strongly typed DataRow classes for five tables of MovPalmDataSet: SiglaMandato, A_Telai,
' InvioRientro, Sistema and A_TagliePosizionali. Each row class has a Friend constructor that
' takes a DataRowBuilder, so rows come from table code in this assembly rather than from callers.
' Each row keeps its owning typed table in a private field, and every property reads and writes
' through that table's column objects on the base DataRow indexer, converting the stored Object
' with CType on read. Columns read without a Try let a DBNull escape as a raw
' InvalidCastException, while columns wrapped in Try rethrow it as StrongTypingException naming
' the column and table. In InvioRientroRow and SistemaRow those wrapped columns also have paired
' Is...Null and Set...Null methods, which callers should check before reading.
Option Strict Off
Option Explicit On

Partial Public Class MovPalmDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Row type with three columns, SiglaMandato, idTipoOperazione and idTipoMovimento, none of
    ''' which has a Try guard or a null helper, so code that reads them assumes each value is
    ''' present.
    ''' </summary>
    Public Class SiglaMandatoRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed owning table, set once in the constructor, so each accessor can reach its column
        ''' objects without casting Me.Table again.
        ''' </summary>
        Private tableSiglaMandato As SiglaMandatoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' MyBase.New must run first because it attaches the row to the table named in the
            ' builder; only then does Me.Table return something to cast. If a builder from any
            ' other table were passed, this CType would throw InvalidCastException and no row
            ' would be produced.
            Me.tableSiglaMandato = CType(Me.Table,SiglaMandatoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SiglaMandato() As String
            Get
                ' With Option Strict Off, CType on an Object calls the Visual Basic runtime
                ' conversion rather than a plain unbox. A DBNull here therefore raises
                ' InvalidCastException straight to the caller, because this getter has no Try to
                ' translate it.
                Return CType(Me(Me.tableSiglaMandato.SiglaMandatoColumn),String)
            End Get
            Set
                Me(Me.tableSiglaMandato.SiglaMandatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoOperazione() As Integer
            Get
                ' The value is converted to Integer at read time; if the column held DBNull the
                ' caller gets InvalidCastException, with no IsidTipoOperazioneNull helper on this
                ' class to test first.
                Return CType(Me(Me.tableSiglaMandato.idTipoOperazioneColumn),Integer)
            End Get
            Set
                ' The DataRow indexer checks and converts the boxed Integer against the column's
                ' DataType, and on an attached row the write goes through the table's change
                ' tracking, so RowState can move from Unchanged to Modified.
                Me(Me.tableSiglaMandato.idTipoOperazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoMovimento() As Integer
            Get
                ' Same read path as idTipoOperazione: a missing value surfaces as
                ' InvalidCastException, not StrongTypingException.
                Return CType(Me(Me.tableSiglaMandato.idTipoMovimentoColumn),Integer)
            End Get
            Set
                Me(Me.tableSiglaMandato.idTipoMovimentoColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class A_TelaiRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed A_Telai table owning this row, filled in by the constructor and used by both
        ''' accessors.
        ''' </summary>
        Private tableA_Telai As A_TelaiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Same ordering rule as the other row types: the base constructor binds the row to its
            ' table, then the cast caches the typed table for the telaio and fornitore accessors.
            Me.tableA_Telai = CType(Me.Table,A_TelaiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property telaio() As String
            Get
                ' Here telaio is a String, while InvioRientroRow.telaio is a Boolean; code that
                ' copies between the two rows cannot assign one to the other without its own
                ' conversion.
                Return CType(Me(Me.tableA_Telai.telaioColumn),String)
            End Get
            Set
                Me(Me.tableA_Telai.telaioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fornitore() As String
            Get
                ' No Try and no null helper, so a DBNull in fornitore reaches the caller as
                ' InvalidCastException.
                Return CType(Me(Me.tableA_Telai.fornitoreColumn),String)
            End Get
            Set
                Me(Me.tableA_Telai.fornitoreColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class InvioRientroRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed InvioRientro table owning this row. Every accessor and every Is...Null and
        ''' Set...Null pair below reads its column object from this field.
        ''' </summary>
        Private tableInvioRientro As InvioRientroDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast happens once per row, so an InvioRientro row can only be built by a builder
            ' whose table is an InvioRientroDataTable.
            Me.tableInvioRientro = CType(Me.Table,InvioRientroDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoOperazione() As Integer
            Get
                ' The first three columns of this row (idTipoOperazione, idTipoMovimento,
                ' descrizione) are read without a Try and have no null helpers, so they are
                ' treated as always filled.
                Return CType(Me(Me.tableInvioRientro.idTipoOperazioneColumn),Integer)
            End Get
            Set
                Me(Me.tableInvioRientro.idTipoOperazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoMovimento() As Integer
            Get
                Return CType(Me(Me.tableInvioRientro.idTipoMovimentoColumn),Integer)
            End Get
            Set
                Me(Me.tableInvioRientro.idTipoMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descrizione() As String
            Get
                ' A DBNull in descrizione produces InvalidCastException, unlike the columns from
                ' data_mandato onward.
                Return CType(Me(Me.tableInvioRientro.descrizioneColumn),String)
            End Get
            Set
                Me(Me.tableInvioRientro.descrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data_mandato() As Boolean
            Get
                ' The Try turns the runtime cast failure into StrongTypingException, keeping the
                ' original InvalidCastException as the inner exception. For example, after
                ' Setdata_mandatoNull, Isdata_mandatoNull returns True and reading data_mandato
                ' throws StrongTypingException whose message names data_mandato and InvioRientro.
                Try 
                    Return CType(Me(Me.tableInvioRientro.data_mandatoColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    ' The message always says DBNull, because the catch does not look at the value
                    ' that failed to convert.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'data_mandato' in table 'InvioRientro' is DBNull.", e)
                End Try
            End Get
            Set
                ' The setter has no Try; a Boolean is boxed and stored, and clearing the column
                ' needs Setdata_mandatoNull, since a Boolean argument cannot carry DBNull.
                Me(Me.tableInvioRientro.data_mandatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sigla_mandato() As String
            Get
                Try 
                    ' Guarded read: check Issigla_mandatoNull first, or expect
                    ' StrongTypingException when the column is empty.
                    Return CType(Me(Me.tableInvioRientro.sigla_mandatoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sigla_mandato' in table 'InvioRientro' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning a String stores it as is; to clear the column use
                ' Setsigla_mandatoNull, which writes Convert.DBNull directly.
                Me(Me.tableInvioRientro.sigla_mandatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property causale() As String
            Get
                Try 
                    ' Same guarded pattern as sigla_mandato; pair with IscausaleNull before
                    ' reading.
                    Return CType(Me(Me.tableInvioRientro.causaleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'causale' in table 'InvioRientro' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvioRientro.causaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nome_stored() As String
            Get
                Try 
                    ' Guarded read of nome_stored; an empty column surfaces as
                    ' StrongTypingException with the InvalidCastException inside.
                    Return CType(Me(Me.tableInvioRientro.nome_storedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nome_stored' in table 'InvioRientro' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvioRientro.nome_storedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property magazzino_in() As String
            Get
                Try 
                    ' Guarded read of magazzino_in; Ismagazzino_inNull lets callers skip the
                    ' exception path.
                    Return CType(Me(Me.tableInvioRientro.magazzino_inColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'magazzino_in' in table 'InvioRientro' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvioRientro.magazzino_inColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idUtente() As Integer
            Get
                Try 
                    ' CType to Integer goes through the runtime converter, so the catch covers the
                    ' DBNull case; callers that can meet an empty idUtente should test
                    ' IsidUtenteNull first.
                    Return CType(Me(Me.tableInvioRientro.idUtenteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idUtente' in table 'InvioRientro' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvioRientro.idUtenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property telaio() As Boolean
            Get
                Try 
                    ' Boolean flag that, unlike the other Boolean columns, can also be empty;
                    ' three states are possible (True, False, DBNull), and only IstelaioNull tells
                    ' the third apart without an exception.
                    Return CType(Me(Me.tableInvioRientro.telaioColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'telaio' in table 'InvioRientro' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvioRientro.telaioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property modifica() As Boolean
            Get
                Try 
                    ' Same three-state Boolean as telaio: reading an empty modifica throws
                    ' StrongTypingException rather than returning False.
                    Return CType(Me(Me.tableInvioRientro.modificaColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'modifica' in table 'InvioRientro' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableInvioRientro.modificaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdata_mandatoNull() As Boolean
            ' DataRow.IsNull checks the column object directly, so this call never throws for an
            ' empty value and is the cheap test to run before reading data_mandato.
            Return Me.IsNull(Me.tableInvioRientro.data_mandatoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdata_mandatoNull()
            ' Writes Convert.DBNull through the indexer, which is the only way to empty this
            ' Boolean column from the typed API. If the column disallows nulls, the table raises
            ' its own exception here, not the typed row.
            Me(Me.tableInvioRientro.data_mandatoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issigla_mandatoNull() As Boolean
            ' Returns True exactly when reading sigla_mandato would throw StrongTypingException
            ' because of a DBNull.
            Return Me.IsNull(Me.tableInvioRientro.sigla_mandatoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsigla_mandatoNull()
            ' After this call Issigla_mandatoNull returns True until a new String is assigned
            ' through sigla_mandato.
            Me(Me.tableInvioRientro.sigla_mandatoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscausaleNull() As Boolean
            ' Null test for causale, matching the Try guard in its getter.
            Return Me.IsNull(Me.tableInvioRientro.causaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcausaleNull()
            ' Clears causale by storing DBNull; a later read of causale throws unless a value is
            ' assigned again.
            Me(Me.tableInvioRientro.causaleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnome_storedNull() As Boolean
            ' Null test for nome_stored.
            Return Me.IsNull(Me.tableInvioRientro.nome_storedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnome_storedNull()
            ' Stores DBNull in nome_stored.
            Me(Me.tableInvioRientro.nome_storedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismagazzino_inNull() As Boolean
            ' Null test for magazzino_in.
            Return Me.IsNull(Me.tableInvioRientro.magazzino_inColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmagazzino_inNull()
            ' Stores DBNull in magazzino_in.
            Me(Me.tableInvioRientro.magazzino_inColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidUtenteNull() As Boolean
            ' Null test for idUtente; needed because an Integer property has no value of its own
            ' that stands for empty.
            Return Me.IsNull(Me.tableInvioRientro.idUtenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidUtenteNull()
            ' Stores DBNull in idUtente; the Integer setter cannot do this.
            Me(Me.tableInvioRientro.idUtenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstelaioNull() As Boolean
            ' Null test for the Boolean telaio column.
            Return Me.IsNull(Me.tableInvioRientro.telaioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettelaioNull()
            ' Stores DBNull in telaio, the third state of that column.
            Me(Me.tableInvioRientro.telaioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmodificaNull() As Boolean
            ' Null test for modifica.
            Return Me.IsNull(Me.tableInvioRientro.modificaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmodificaNull()
            ' Stores DBNull in modifica; a following read of modifica throws
            ' StrongTypingException.
            Me(Me.tableInvioRientro.modificaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class SistemaRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' This typed row holds the Sistema options. Ditta, Articoli_Bradaren and Colori_Bradaren are
        ''' required, and every other column may be DBNull and has Is...Null and Set...Null helpers.
        ''' </summary>
        Private tableSistema As SistemaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The base constructor runs first to bind the row, then the cast keeps the typed
            ' Sistema table for every accessor and helper in this class.
            Me.tableSistema = CType(Me.Table,SistemaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ditta() As String
            Get
                ' Ditta has no Try, so an empty value comes back as InvalidCastException rather
                ' than StrongTypingException.
                Return CType(Me(Me.tableSistema.DittaColumn),String)
            End Get
            Set
                Me(Me.tableSistema.DittaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sigla() As String
            Get
                Try 
                    ' Guarded read: an empty Sigla raises StrongTypingException naming Sigla and
                    ' Sistema.
                    Return CType(Me(Me.tableSistema.SiglaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sigla' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.SiglaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TipoPezza() As String
            Get
                Try 
                    ' Guarded read of TipoPezza; test IsTipoPezzaNull to avoid the exception.
                    Return CType(Me(Me.tableSistema.TipoPezzaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TipoPezza' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.TipoPezzaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Data_aggiornamento() As String
            Get
                Try 
                    ' Data_aggiornamento is typed as String here, so callers receive the stored
                    ' text and any further parsing is their own.
                    Return CType(Me(Me.tableSistema.Data_aggiornamentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Data_aggiornamento' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.Data_aggiornamentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Aggiornamento() As Integer
            Get
                Try 
                    ' Aggiornamento is read as Integer through the runtime converter; an empty
                    ' column throws StrongTypingException.
                    Return CType(Me(Me.tableSistema.AggiornamentoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Aggiornamento' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.AggiornamentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Articoli_Bradaren() As Short
            Get
                ' Articoli_Bradaren and Colori_Bradaren have no Try and no Is...Null helpers. A DBNull
                ' in either throws InvalidCastException directly.
                Return CType(Me(Me.tableSistema.Articoli_BradarenColumn),Short)
            End Get
            Set
                ' The Short argument is boxed and handed to the indexer, which converts it to the
                ' column's DataType.
                Me(Me.tableSistema.Articoli_BradarenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Colori_Bradaren() As Short
            Get
                ' Same unguarded Short read as Articoli_Bradaren.
                Return CType(Me(Me.tableSistema.Colori_BradarenColumn),Short)
            End Get
            Set
                Me(Me.tableSistema.Colori_BradarenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Controllo_Attivato() As Integer
            Get
                Try 
                    ' Controllo_Attivato is an Integer that may be empty; IsControllo_AttivatoNull
                    ' distinguishes empty from any stored number, including zero.
                    Return CType(Me(Me.tableSistema.Controllo_AttivatoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Controllo_Attivato' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.Controllo_AttivatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BarcodePezza() As Boolean
            Get
                Try 
                    ' Boolean that may be empty; reading an empty BarcodePezza throws instead of
                    ' yielding False.
                    Return CType(Me(Me.tableSistema.BarcodePezzaColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BarcodePezza' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.BarcodePezzaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BarcodeUbicazione() As Boolean
            Get
                Try 
                    ' Same three-state Boolean pattern as BarcodePezza.
                    Return CType(Me(Me.tableSistema.BarcodeUbicazioneColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BarcodeUbicazione' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.BarcodeUbicazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CausaleConsumo() As String
            Get
                Try 
                    ' Guarded String read of CausaleConsumo.
                    Return CType(Me(Me.tableSistema.CausaleConsumoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CausaleConsumo' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.CausaleConsumoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PezzaAlternativa() As Short
            Get
                Try 
                    ' CType to Short uses the runtime converter, so a stored number outside the
                    ' range -32768 to 32767 would raise OverflowException, which this catch does
                    ' not turn into StrongTypingException; only InvalidCastException is rewrapped.
                    Return CType(Me(Me.tableSistema.PezzaAlternativaColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PezzaAlternativa' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.PezzaAlternativaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrelievoChkDispo() As Boolean
            Get
                Try 
                    ' Three-state Boolean; check IsPrelievoChkDispoNull before relying on the
                    ' value.
                    Return CType(Me(Me.tableSistema.PrelievoChkDispoColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrelievoChkDispo' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.PrelievoChkDispoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InvioFilatiTess() As Short
            Get
                Try 
                    ' Short read with the same conversion rule as PezzaAlternativa:
                    ' InvalidCastException becomes StrongTypingException, other conversion errors
                    ' pass through.
                    Return CType(Me(Me.tableSistema.InvioFilatiTessColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InvioFilatiTess' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.InvioFilatiTessColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VenditaPezzePerc() As Single
            Get
                Try 
                    ' Read as Single, which holds about seven significant digits; for example a
                    ' value of 12.3456789 comes back as roughly 12.34568.
                    Return CType(Me(Me.tableSistema.VenditaPezzePercColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VenditaPezzePerc' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.VenditaPezzePercColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PezzaDa8a7() As Boolean
            Get
                Try 
                    ' Guarded Boolean read of PezzaDa8a7.
                    Return CType(Me(Me.tableSistema.PezzaDa8a7Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PezzaDa8a7' in table 'Sistema' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSistema.PezzaDa8a7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSiglaNull() As Boolean
            ' Null test for Sigla; the first of thirteen Is...Null and Set...Null pairs, one for
            ' each guarded column in this row.
            Return Me.IsNull(Me.tableSistema.SiglaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSiglaNull()
            ' Stores DBNull in Sigla.
            Me(Me.tableSistema.SiglaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTipoPezzaNull() As Boolean
            ' Null test for TipoPezza.
            Return Me.IsNull(Me.tableSistema.TipoPezzaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTipoPezzaNull()
            ' Stores DBNull in TipoPezza.
            Me(Me.tableSistema.TipoPezzaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsData_aggiornamentoNull() As Boolean
            ' Null test for Data_aggiornamento.
            Return Me.IsNull(Me.tableSistema.Data_aggiornamentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetData_aggiornamentoNull()
            ' Stores DBNull in Data_aggiornamento.
            Me(Me.tableSistema.Data_aggiornamentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAggiornamentoNull() As Boolean
            ' Null test for Aggiornamento.
            Return Me.IsNull(Me.tableSistema.AggiornamentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAggiornamentoNull()
            ' Stores DBNull in Aggiornamento, which the Integer setter cannot express.
            Me(Me.tableSistema.AggiornamentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsControllo_AttivatoNull() As Boolean
            ' Null test for Controllo_Attivato.
            Return Me.IsNull(Me.tableSistema.Controllo_AttivatoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetControllo_AttivatoNull()
            ' Stores DBNull in Controllo_Attivato.
            Me(Me.tableSistema.Controllo_AttivatoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBarcodePezzaNull() As Boolean
            ' Null test for BarcodePezza.
            Return Me.IsNull(Me.tableSistema.BarcodePezzaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBarcodePezzaNull()
            ' Stores DBNull in BarcodePezza.
            Me(Me.tableSistema.BarcodePezzaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBarcodeUbicazioneNull() As Boolean
            ' Null test for BarcodeUbicazione.
            Return Me.IsNull(Me.tableSistema.BarcodeUbicazioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBarcodeUbicazioneNull()
            ' Stores DBNull in BarcodeUbicazione.
            Me(Me.tableSistema.BarcodeUbicazioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCausaleConsumoNull() As Boolean
            ' Null test for CausaleConsumo.
            Return Me.IsNull(Me.tableSistema.CausaleConsumoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCausaleConsumoNull()
            ' Stores DBNull in CausaleConsumo.
            Me(Me.tableSistema.CausaleConsumoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPezzaAlternativaNull() As Boolean
            ' Null test for PezzaAlternativa.
            Return Me.IsNull(Me.tableSistema.PezzaAlternativaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPezzaAlternativaNull()
            ' Stores DBNull in PezzaAlternativa.
            Me(Me.tableSistema.PezzaAlternativaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrelievoChkDispoNull() As Boolean
            ' Null test for PrelievoChkDispo.
            Return Me.IsNull(Me.tableSistema.PrelievoChkDispoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrelievoChkDispoNull()
            ' Stores DBNull in PrelievoChkDispo.
            Me(Me.tableSistema.PrelievoChkDispoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInvioFilatiTessNull() As Boolean
            ' Null test for InvioFilatiTess.
            Return Me.IsNull(Me.tableSistema.InvioFilatiTessColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInvioFilatiTessNull()
            ' Stores DBNull in InvioFilatiTess.
            Me(Me.tableSistema.InvioFilatiTessColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVenditaPezzePercNull() As Boolean
            ' Null test for VenditaPezzePerc.
            Return Me.IsNull(Me.tableSistema.VenditaPezzePercColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVenditaPezzePercNull()
            ' Stores DBNull in VenditaPezzePerc.
            Me(Me.tableSistema.VenditaPezzePercColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPezzaDa8a7Null() As Boolean
            ' Null test for PezzaDa8a7.
            Return Me.IsNull(Me.tableSistema.PezzaDa8a7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPezzaDa8a7Null()
            ' Stores DBNull in PezzaDa8a7.
            Me(Me.tableSistema.PezzaDa8a7Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class A_TagliePosizionaliRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed A_TagliePosizionali table for this row. The class is declared Partial, so further
        ''' members can be added in another declaration of the same class without editing this one.
        ''' </summary>
        Private tableA_TagliePosizionali As A_TagliePosizionaliDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Binds the row first, then caches the typed table used by the four accessors.
            Me.tableA_TagliePosizionali = CType(Me.Table,A_TagliePosizionaliDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTaglia() As Integer
            Get
                ' idTaglia and idPosizionale are read without a Try, so an empty value gives
                ' InvalidCastException.
                Return CType(Me(Me.tableA_TagliePosizionali.idTagliaColumn),Integer)
            End Get
            Set
                Me(Me.tableA_TagliePosizionali.idTagliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idPosizionale() As Integer
            Get
                ' Same unguarded Integer read as idTaglia.
                Return CType(Me(Me.tableA_TagliePosizionali.idPosizionaleColumn),Integer)
            End Get
            Set
                Me(Me.tableA_TagliePosizionali.idPosizionaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescrizioneTaglia() As String
            Get
                Try 
                    ' Guarded read, but this class has no IsDescrizioneTagliaNull helper; callers
                    ' can test with the inherited DataRow.IsNull overloads or handle
                    ' StrongTypingException.
                    Return CType(Me(Me.tableA_TagliePosizionali.DescrizioneTagliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message is split with & _ across two source lines; the two constants
                    ' join at compile time into one string.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescrizioneTaglia' in table 'A_TagliePosizionali' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableA_TagliePosizionali.DescrizioneTagliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodiceTaglia() As String
            Get
                Try 
                    ' Guarded read of CodiceTaglia, with no typed null helper either; an empty
                    ' value raises StrongTypingException.
                    Return CType(Me(Me.tableA_TagliePosizionali.CodiceTagliaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodiceTaglia' in table 'A_TagliePosizionali' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigns the String through the indexer; this class has no typed method that
                ' stores DBNull in CodiceTaglia.
                Me(Me.tableA_TagliePosizionali.CodiceTagliaColumn) = value
            End Set
        End Property
    End Class
    
End Class
