Option Strict Off
Option Explicit On

Partial Public Class MovPalmDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class A_TagliePosizionaliRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescrizioneTagliaNull() As Boolean
            ' True only when the cell holds DBNull. Test this before reading the description
            ' through any typed getter.
            Return Me.IsNull(Me.tableA_TagliePosizionali.DescrizioneTagliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescrizioneTagliaNull()
            ' Clears the description by storing DBNull, the only way to mark it absent, since a
            ' typed setter cannot hold DBNull.
            Me(Me.tableA_TagliePosizionali.DescrizioneTagliaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodiceTagliaNull() As Boolean
            ' Same check for the size code. A True result means a typed read of CodiceTaglia would
            ' fail.
            Return Me.IsNull(Me.tableA_TagliePosizionali.CodiceTagliaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodiceTagliaNull()
            ' Stores DBNull in CodiceTaglia. This goes through the row indexer, so the table's
            ' change events are raised.
            Me(Me.tableA_TagliePosizionali.CodiceTagliaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class A_ArticoliPosizionaliRow
        Inherits Global.System.Data.DataRow
        
        Private tableA_ArticoliPosizionali As A_ArticoliPosizionaliDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table, cast to its typed class, so each accessor reaches its
            ' DataColumn directly. The cast succeeds only when the builder belongs to an
            ' A_ArticoliPosizionaliDataTable. The constructor is Friend, so code outside this
            ' assembly cannot build rows itself.
            Me.tableA_ArticoliPosizionali = CType(Me.Table,A_ArticoliPosizionaliDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idArticolo() As Integer
            Get
                ' There is no Try here and no null helper in this class, so idArticolo is treated
                ' as always set. A DBNull cell would escape as a bare InvalidCastException from
                ' CType, not as StrongTypingException.
                Return CType(Me(Me.tableA_ArticoliPosizionali.idArticoloColumn),Integer)
            End Get
            Set
                Me(Me.tableA_ArticoliPosizionali.idArticoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTaglia() As Integer
            Get
                ' Same rule as idArticolo. The getter assumes a value is present and never turns
                ' DBNull into 0.
                Return CType(Me(Me.tableA_ArticoliPosizionali.idTagliaColumn),Integer)
            End Get
            Set
                Me(Me.tableA_ArticoliPosizionali.idTagliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idPosizionale() As Integer
            Get
                ' Same rule as idArticolo. With no IsidPosizionaleNull in this class, callers have
                ' no typed way to test for an empty cell before reading.
                Return CType(Me(Me.tableA_ArticoliPosizionali.idPosizionaleColumn),Integer)
            End Get
            Set
                Me(Me.tableA_ArticoliPosizionali.idPosizionaleColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class A_BarcodeRow
        Inherits Global.System.Data.DataRow
        
        Private tableA_Barcode As A_BarcodeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning A_BarcodeDataTable for the column lookups below. Every getter and
            ' setter dereferences this field, so it must be assigned before any of them runs.
            Me.tableA_Barcode = CType(Me.Table,A_BarcodeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodiceBarcode() As String
            Get
                ' CodiceBarcode has no Try and no null helper, so every row is expected to carry a
                ' barcode. A DBNull cell here throws InvalidCastException, because VB's CType does
                ' not turn DBNull into a String.
                Return CType(Me(Me.tableA_Barcode.CodiceBarcodeColumn),String)
            End Get
            Set
                Me(Me.tableA_Barcode.CodiceBarcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idArticolo() As Integer
            Get
                ' Like CodiceBarcode, idArticolo is read without a null guard. Only idColore and
                ' idPosizionale in this row have Is...Null and Set...Null helpers.
                Return CType(Me(Me.tableA_Barcode.idArticoloColumn),Integer)
            End Get
            Set
                Me(Me.tableA_Barcode.idArticoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idColore() As Integer
            Get
                Try 
                    ' The cast is inside a Try because a DBNull cell makes CType throw
                    ' InvalidCastException. It is rethrown as StrongTypingException naming the
                    ' column and table, with the original exception kept as InnerException. Call
                    ' IsidColoreNull first whenever the column may be empty.
                    Return CType(Me(Me.tableA_Barcode.idColoreColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idColore' in table 'A_Barcode' is DBNull.", e)
                End Try
            End Get
            Set
                ' The setter takes Integer, so it can never store DBNull. Use SetidColoreNull to
                ' clear the column.
                Me(Me.tableA_Barcode.idColoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idPosizionale() As Integer
            Get
                Try 
                    ' Same guard as idColore. A DBNull idPosizionale raises StrongTypingException
                    ' and is never returned as 0, so an unset position cannot be read as position
                    ' zero.
                    Return CType(Me(Me.tableA_Barcode.idPosizionaleColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idPosizionale' in table 'A_Barcode' is DBNull.", e)
                End Try
            End Get
            Set
                ' As with idColore, clearing this column goes through SetidPosizionaleNull,
                ' because an Integer argument cannot carry DBNull.
                Me(Me.tableA_Barcode.idPosizionaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidColoreNull() As Boolean
            ' Tests the cell through the column object, not a name, so renaming the column does
            ' not break the check.
            Return Me.IsNull(Me.tableA_Barcode.idColoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidColoreNull()
            ' Writing Convert.DBNull through the indexer raises the same column-change events as
            ' any other assignment. If the column disallows nulls, it fails with
            ' NoNullAllowedException.
            Me(Me.tableA_Barcode.idColoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidPosizionaleNull() As Boolean
            ' True only for DBNull. Read idPosizionale only when this returns False, or the getter
            ' throws StrongTypingException.
            Return Me.IsNull(Me.tableA_Barcode.idPosizionaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidPosizionaleNull()
            ' Same as SetidColoreNull: the row-change events fire, and nulls must be allowed on
            ' the column.
            Me(Me.tableA_Barcode.idPosizionaleColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class A_VelocizzaRow
        Inherits Global.System.Data.DataRow
        
        Private tableA_Velocizza As A_VelocizzaDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning A_VelocizzaDataTable. The accessors and null helpers below read
            ' column objects from it, not column names.
            Me.tableA_Velocizza = CType(Me.Table,A_VelocizzaDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property codice() As String
            Get
                ' codice is read without a Try, unlike every other column of this row, and has no
                ' null helper. A DBNull cell fails with InvalidCastException, so each preset row
                ' must have a codice.
                Return CType(Me(Me.tableA_Velocizza.codiceColumn),String)
            End Get
            Set
                Me(Me.tableA_Velocizza.codiceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descrizione() As String
            Get
                Try 
                    ' A preset may leave its description empty. A DBNull cell surfaces here as
                    ' StrongTypingException, so check IsdescrizioneNull first.
                    Return CType(Me(Me.tableA_Velocizza.descrizioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'descrizione' in table 'A_Velocizza' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Velocizza.descrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sigla_mandato() As String
            Get
                Try 
                    ' Same guard for the mandate code. Test Issigla_mandatoNull before reading a
                    ' preset that may not fill it.
                    Return CType(Me(Me.tableA_Velocizza.sigla_mandatoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sigla_mandato' in table 'A_Velocizza' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Velocizza.sigla_mandatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property utente() As String
            Get
                Try 
                    ' Same guard for the user. A preset without a user raises
                    ' StrongTypingException on read, not an empty string.
                    Return CType(Me(Me.tableA_Velocizza.utenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'utente' in table 'A_Velocizza' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Velocizza.utenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property causale() As String
            Get
                Try 
                    ' Same guard for the reason code. Use IscausaleNull to tell an unset reason
                    ' from one that is present.
                    Return CType(Me(Me.tableA_Velocizza.causaleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'causale' in table 'A_Velocizza' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Velocizza.causaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property magazzino_in() As String
            Get
                Try 
                    ' Same guard for the incoming warehouse. A DBNull cell is reported as
                    ' StrongTypingException naming magazzino_in.
                    Return CType(Me(Me.tableA_Velocizza.magazzino_inColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'magazzino_in' in table 'A_Velocizza' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Velocizza.magazzino_inColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property magazzino_out() As String
            Get
                Try 
                    ' Same guard for the outgoing warehouse. The in and out columns are
                    ' independent, so each one needs its own null check.
                    Return CType(Me(Me.tableA_Velocizza.magazzino_outColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'magazzino_out' in table 'A_Velocizza' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Velocizza.magazzino_outColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescrizioneNull() As Boolean
            ' Pair with the descrizione getter. It returns True exactly when that getter would
            ' throw.
            Return Me.IsNull(Me.tableA_Velocizza.descrizioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescrizioneNull()
            ' Clears the description. A String setter given Nothing is not used for this; DBNull
            ' is stored explicitly.
            Me(Me.tableA_Velocizza.descrizioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issigla_mandatoNull() As Boolean
            ' True when the mandate code is unset.
            Return Me.IsNull(Me.tableA_Velocizza.sigla_mandatoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsigla_mandatoNull()
            ' Clears the mandate code by storing DBNull through the indexer.
            Me(Me.tableA_Velocizza.sigla_mandatoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsutenteNull() As Boolean
            ' True when no user is stored on the preset.
            Return Me.IsNull(Me.tableA_Velocizza.utenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetutenteNull()
            ' Clears the user column. Change events fire as for any other assignment.
            Me(Me.tableA_Velocizza.utenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscausaleNull() As Boolean
            ' True when the reason code is unset.
            Return Me.IsNull(Me.tableA_Velocizza.causaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcausaleNull()
            ' Clears the reason code by storing DBNull.
            Me(Me.tableA_Velocizza.causaleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismagazzino_inNull() As Boolean
            ' True when the incoming warehouse is unset.
            Return Me.IsNull(Me.tableA_Velocizza.magazzino_inColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmagazzino_inNull()
            ' Clears the incoming warehouse. This leaves magazzino_out untouched.
            Me(Me.tableA_Velocizza.magazzino_inColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismagazzino_outNull() As Boolean
            ' True when the outgoing warehouse is unset.
            Return Me.IsNull(Me.tableA_Velocizza.magazzino_outColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmagazzino_outNull()
            ' Clears the outgoing warehouse. This leaves magazzino_in untouched.
            Me(Me.tableA_Velocizza.magazzino_outColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_FamiglieRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Carries one change on an A_FamiglieRow: the row and the DataRowAction. Both are set only
        ''' in the constructor and exposed read-only, so a handler cannot swap the row being
        ''' reported.
        ''' </summary>
        Private eventRow As A_FamiglieRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_FamiglieRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_FamiglieRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Action tells handlers what happened, such as Add, Change, Delete, Commit or
                ' Rollback. A handler that reacts only to edits should filter on it.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_MagazziniRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for A_MagazziniRow changes. The row and action are fixed once constructed.
        ''' </summary>
        Private eventRow As A_MagazziniRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_MagazziniRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_MagazziniRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LogTxRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for LogTxRow changes. The row and action are fixed once constructed.
        ''' </summary>
        Private eventRow As LogTxRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As LogTxRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As LogTxRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class TipoMovimentoRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for TipoMovimentoRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As TipoMovimentoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TipoMovimentoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TipoMovimentoRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class TipoOperazioneRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for TipoOperazioneRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As TipoOperazioneRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TipoOperazioneRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TipoOperazioneRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class TipoBarcodeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for TipoBarcodeRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As TipoBarcodeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TipoBarcodeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TipoBarcodeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ConnessioneAssenteBradarenRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for ConnessioneAssenteBradarenRow changes, following the same read-only
        ''' pattern.
        ''' </summary>
        Private eventRow As ConnessioneAssenteBradarenRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ConnessioneAssenteBradarenRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ConnessioneAssenteBradarenRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_ArticoliRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for A_ArticoliRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As A_ArticoliRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_ArticoliRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_ArticoliRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_ColoriRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for A_ColoriRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As A_ColoriRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_ColoriRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_ColoriRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Tab_AppoggioRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for Tab_AppoggioRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As Tab_AppoggioRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As Tab_AppoggioRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As Tab_AppoggioRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_CausaliRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for A_CausaliRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As A_CausaliRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_CausaliRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_CausaliRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class TipoOperazioneBarcodeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for TipoOperazioneBarcodeRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As TipoOperazioneBarcodeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TipoOperazioneBarcodeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TipoOperazioneBarcodeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class UtentiRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for UtentiRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As UtentiRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As UtentiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As UtentiRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class GestioneCampiRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for GestioneCampiRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As GestioneCampiRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As GestioneCampiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As GestioneCampiRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Operazioni_AbilitateRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for Operazioni_AbilitateRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As Operazioni_AbilitateRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As Operazioni_AbilitateRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As Operazioni_AbilitateRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Movimenti_AbilitatiRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for Movimenti_AbilitatiRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As Movimenti_AbilitatiRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As Movimenti_AbilitatiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As Movimenti_AbilitatiRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SiglaMandatoRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for SiglaMandatoRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As SiglaMandatoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SiglaMandatoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SiglaMandatoRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_TelaiRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for A_TelaiRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As A_TelaiRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_TelaiRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_TelaiRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class InvioRientroRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for InvioRientroRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As InvioRientroRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As InvioRientroRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As InvioRientroRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SistemaRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for SistemaRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As SistemaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SistemaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SistemaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_TagliePosizionaliRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for A_TagliePosizionaliRow changes, following the same read-only pattern.
        ''' </summary>
        Private eventRow As A_TagliePosizionaliRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_TagliePosizionaliRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_TagliePosizionaliRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_ArticoliPosizionaliRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for A_ArticoliPosizionaliRow changes. The row's three Integer getters have no
        ''' null guard, so handlers reading them assume all three are set.
        ''' </summary>
        Private eventRow As A_ArticoliPosizionaliRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_ArticoliPosizionaliRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_ArticoliPosizionaliRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_BarcodeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for A_BarcodeRow changes. When Action is Delete and the row is already
        ''' deleted, reading its current values throws DeletedRowInaccessibleException, so read the
        ''' Original version instead.
        ''' </summary>
        Private eventRow As A_BarcodeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_BarcodeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_BarcodeRow
            Get
                ' Returns the same row instance the change was raised for. Edits made to it inside
                ' a handler go straight back into the table.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class A_VelocizzaRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for A_VelocizzaRow changes. Most preset columns may be DBNull, so handlers
        ''' should use the Is...Null helpers before reading them.
        ''' </summary>
        Private eventRow As A_VelocizzaRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As A_VelocizzaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As A_VelocizzaRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for A_ArticoliPosizionali row changes. The event argument is typed, so
    ''' handlers get an A_ArticoliPosizionaliRow without casting.
    ''' </summary>
    Public Delegate Sub A_ArticoliPosizionaliRowChangeEventHandler(ByVal sender As Object, ByVal e As A_ArticoliPosizionaliRowChangeEvent)
    
    ''' <summary>
    ''' Handler signature for A_Articoli row changes, taking the typed event argument above.
    ''' </summary>
    Public Delegate Sub A_ArticoliRowChangeEventHandler(ByVal sender As Object, ByVal e As A_ArticoliRowChangeEvent)
    
    ''' <summary>
    ''' Handler signature for A_Barcode row changes. e.Row exposes the barcode fields and the
    ''' idColore and idPosizionale null helpers directly.
    ''' </summary>
    Public Delegate Sub A_BarcodeRowChangeEventHandler(ByVal sender As Object, ByVal e As A_BarcodeRowChangeEvent)
    
End Class
