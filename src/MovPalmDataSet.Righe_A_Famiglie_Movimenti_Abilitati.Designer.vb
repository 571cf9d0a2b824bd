Option Strict Off
Option Explicit On

Partial Public Class MovPalmDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class A_FamiglieRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class A_MagazziniRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class LogTxRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TipoMovimentoRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TipoOperazioneRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TipoBarcodeRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ConnessioneAssenteBradarenRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class A_ArticoliRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
    
    Partial Public Class A_ColoriRow
        Inherits Global.System.Data.DataRow
        
        Private tableA_Colori As A_ColoriDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableA_Colori = CType(Me.Table,A_ColoriDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Colore() As String
            Get
                Try 
                    Return CType(Me(Me.tableA_Colori.ColoreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Colore' in table 'A_Colori' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Colori.ColoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descrizione() As String
            Get
                Try 
                    Return CType(Me(Me.tableA_Colori.DescrizioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Descrizione' in table 'A_Colori' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Colori.DescrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idArticolo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableA_Colori.idArticoloColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idArticolo' in table 'A_Colori' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Colori.idArticoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idColoritura() As String
            Get
                Try 
                    Return CType(Me(Me.tableA_Colori.idColorituraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idColoritura' in table 'A_Colori' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Colori.idColorituraColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColoreNull() As Boolean
            Return Me.IsNull(Me.tableA_Colori.ColoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColoreNull()
            Me(Me.tableA_Colori.ColoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescrizioneNull() As Boolean
            Return Me.IsNull(Me.tableA_Colori.DescrizioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescrizioneNull()
            Me(Me.tableA_Colori.DescrizioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidArticoloNull() As Boolean
            Return Me.IsNull(Me.tableA_Colori.idArticoloColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidArticoloNull()
            Me(Me.tableA_Colori.idArticoloColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidColorituraNull() As Boolean
            Return Me.IsNull(Me.tableA_Colori.idColorituraColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidColorituraNull()
            Me(Me.tableA_Colori.idColorituraColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class Tab_AppoggioRow
        Inherits Global.System.Data.DataRow
        
        Private tableTab_Appoggio As Tab_AppoggioDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTab_Appoggio = CType(Me.Table,Tab_AppoggioDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property numero() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTab_Appoggio.numeroColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'numero' in table 'Tab_Appoggio' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTab_Appoggio.numeroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnumeroNull() As Boolean
            Return Me.IsNull(Me.tableTab_Appoggio.numeroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnumeroNull()
            Me(Me.tableTab_Appoggio.numeroColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class A_CausaliRow
        Inherits Global.System.Data.DataRow
        
        Private tableA_Causali As A_CausaliDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableA_Causali = CType(Me.Table,A_CausaliDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idCausale() As Integer
            Get
                Return CType(Me(Me.tableA_Causali.idCausaleColumn),Integer)
            End Get
            Set
                Me(Me.tableA_Causali.idCausaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodiceCausale() As String
            Get
                Try 
                    Return CType(Me(Me.tableA_Causali.CodiceCausaleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodiceCausale' in table 'A_Causali' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Causali.CodiceCausaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescrizioneCausale() As String
            Get
                Try 
                    Return CType(Me(Me.tableA_Causali.DescrizioneCausaleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescrizioneCausale' in table 'A_Causali' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableA_Causali.DescrizioneCausaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodiceCausaleNull() As Boolean
            Return Me.IsNull(Me.tableA_Causali.CodiceCausaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodiceCausaleNull()
            Me(Me.tableA_Causali.CodiceCausaleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescrizioneCausaleNull() As Boolean
            Return Me.IsNull(Me.tableA_Causali.DescrizioneCausaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescrizioneCausaleNull()
            Me(Me.tableA_Causali.DescrizioneCausaleColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class TipoOperazioneBarcodeRow
        Inherits Global.System.Data.DataRow
        
        Private tableTipoOperazioneBarcode As TipoOperazioneBarcodeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTipoOperazioneBarcode = CType(Me.Table,TipoOperazioneBarcodeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ditta_id() As String
            Get
                Return CType(Me(Me.tableTipoOperazioneBarcode.Ditta_idColumn),String)
            End Get
            Set
                Me(Me.tableTipoOperazioneBarcode.Ditta_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ditta_descr() As String
            Get
                Try 
                    Return CType(Me(Me.tableTipoOperazioneBarcode.Ditta_descrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ditta_descr' in table 'TipoOperazioneBarcode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTipoOperazioneBarcode.Ditta_descrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoOperazione() As Integer
            Get
                Return CType(Me(Me.tableTipoOperazioneBarcode.idTipoOperazioneColumn),Integer)
            End Get
            Set
                Me(Me.tableTipoOperazioneBarcode.idTipoOperazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idBarcode() As Integer
            Get
                Return CType(Me(Me.tableTipoOperazioneBarcode.idBarcodeColumn),Integer)
            End Get
            Set
                Me(Me.tableTipoOperazioneBarcode.idBarcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoMovimento() As Integer
            Get
                Return CType(Me(Me.tableTipoOperazioneBarcode.idTipoMovimentoColumn),Integer)
            End Get
            Set
                Me(Me.tableTipoOperazioneBarcode.idTipoMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDitta_descrNull() As Boolean
            Return Me.IsNull(Me.tableTipoOperazioneBarcode.Ditta_descrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDitta_descrNull()
            Me(Me.tableTipoOperazioneBarcode.Ditta_descrColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class UtentiRow
        Inherits Global.System.Data.DataRow
        
        Private tableUtenti As UtentiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableUtenti = CType(Me.Table,UtentiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idUtente() As Integer
            Get
                Return CType(Me(Me.tableUtenti.idUtenteColumn),Integer)
            End Get
            Set
                Me(Me.tableUtenti.idUtenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodiceUtente() As String
            Get
                Try 
                    Return CType(Me(Me.tableUtenti.CodiceUtenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodiceUtente' in table 'Utenti' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUtenti.CodiceUtenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Password() As String
            Get
                Try 
                    Return CType(Me(Me.tableUtenti.PasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Password' in table 'Utenti' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUtenti.PasswordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescrizioneUtente() As String
            Get
                Try 
                    Return CType(Me(Me.tableUtenti.DescrizioneUtenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescrizioneUtente' in table 'Utenti' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUtenti.DescrizioneUtenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idUtenteBradaren() As String
            Get
                Return CType(Me(Me.tableUtenti.idUtenteBradarenColumn),String)
            End Get
            Set
                Me(Me.tableUtenti.idUtenteBradarenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property stampante() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableUtenti.stampanteColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stampante' in table 'Utenti' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUtenti.stampanteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodiceUtenteNull() As Boolean
            Return Me.IsNull(Me.tableUtenti.CodiceUtenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodiceUtenteNull()
            Me(Me.tableUtenti.CodiceUtenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPasswordNull() As Boolean
            Return Me.IsNull(Me.tableUtenti.PasswordColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPasswordNull()
            Me(Me.tableUtenti.PasswordColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescrizioneUtenteNull() As Boolean
            Return Me.IsNull(Me.tableUtenti.DescrizioneUtenteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescrizioneUtenteNull()
            Me(Me.tableUtenti.DescrizioneUtenteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstampanteNull() As Boolean
            Return Me.IsNull(Me.tableUtenti.stampanteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstampanteNull()
            Me(Me.tableUtenti.stampanteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class GestioneCampiRow
        Inherits Global.System.Data.DataRow
        
        Private tableGestioneCampi As GestioneCampiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGestioneCampi = CType(Me.Table,GestioneCampiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoOperazione() As Integer
            Get
                Return CType(Me(Me.tableGestioneCampi.idTipoOperazioneColumn),Integer)
            End Get
            Set
                Me(Me.tableGestioneCampi.idTipoOperazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoMovimento() As Integer
            Get
                Return CType(Me(Me.tableGestioneCampi.idTipoMovimentoColumn),Integer)
            End Get
            Set
                Me(Me.tableGestioneCampi.idTipoMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idUtente() As Integer
            Get
                Return CType(Me(Me.tableGestioneCampi.idUtenteColumn),Integer)
            End Get
            Set
                Me(Me.tableGestioneCampi.idUtenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Campo() As String
            Get
                Return CType(Me(Me.tableGestioneCampi.CampoColumn),String)
            End Get
            Set
                Me(Me.tableGestioneCampi.CampoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Flag_visualizza() As String
            Get
                Return CType(Me(Me.tableGestioneCampi.Flag_visualizzaColumn),String)
            End Get
            Set
                Me(Me.tableGestioneCampi.Flag_visualizzaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Flag_digita() As String
            Get
                Return CType(Me(Me.tableGestioneCampi.Flag_digitaColumn),String)
            End Get
            Set
                Me(Me.tableGestioneCampi.Flag_digitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Flag_set() As String
            Get
                Return CType(Me(Me.tableGestioneCampi.Flag_setColumn),String)
            End Get
            Set
                Me(Me.tableGestioneCampi.Flag_setColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Flag_MostraDescrizione() As String
            Get
                Return CType(Me(Me.tableGestioneCampi.Flag_MostraDescrizioneColumn),String)
            End Get
            Set
                Me(Me.tableGestioneCampi.Flag_MostraDescrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Default1() As String
            Get
                Try 
                    Return CType(Me(Me.tableGestioneCampi.Default1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Default1' in table 'GestioneCampi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGestioneCampi.Default1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Default2() As String
            Get
                Try 
                    Return CType(Me(Me.tableGestioneCampi.Default2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Default2' in table 'GestioneCampi' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGestioneCampi.Default2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDefault1Null() As Boolean
            Return Me.IsNull(Me.tableGestioneCampi.Default1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDefault1Null()
            Me(Me.tableGestioneCampi.Default1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDefault2Null() As Boolean
            Return Me.IsNull(Me.tableGestioneCampi.Default2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDefault2Null()
            Me(Me.tableGestioneCampi.Default2Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class Operazioni_AbilitateRow
        Inherits Global.System.Data.DataRow
        
        Private tableOperazioni_Abilitate As Operazioni_AbilitateDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableOperazioni_Abilitate = CType(Me.Table,Operazioni_AbilitateDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoOperazione() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableOperazioni_Abilitate.idTipoOperazioneColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idTipoOperazione' in table 'Operazioni_Abilitate' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOperazioni_Abilitate.idTipoOperazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescrizioneTipoOperazione() As String
            Get
                Try 
                    Return CType(Me(Me.tableOperazioni_Abilitate.DescrizioneTipoOperazioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescrizioneTipoOperazione' in table 'Operazioni_Abilitate'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOperazioni_Abilitate.DescrizioneTipoOperazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodiceTipoOperazione() As String
            Get
                Try 
                    Return CType(Me(Me.tableOperazioni_Abilitate.CodiceTipoOperazioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodiceTipoOperazione' in table 'Operazioni_Abilitate' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOperazioni_Abilitate.CodiceTipoOperazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidTipoOperazioneNull() As Boolean
            Return Me.IsNull(Me.tableOperazioni_Abilitate.idTipoOperazioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidTipoOperazioneNull()
            Me(Me.tableOperazioni_Abilitate.idTipoOperazioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescrizioneTipoOperazioneNull() As Boolean
            Return Me.IsNull(Me.tableOperazioni_Abilitate.DescrizioneTipoOperazioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescrizioneTipoOperazioneNull()
            Me(Me.tableOperazioni_Abilitate.DescrizioneTipoOperazioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodiceTipoOperazioneNull() As Boolean
            Return Me.IsNull(Me.tableOperazioni_Abilitate.CodiceTipoOperazioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodiceTipoOperazioneNull()
            Me(Me.tableOperazioni_Abilitate.CodiceTipoOperazioneColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class Movimenti_AbilitatiRow
        Inherits Global.System.Data.DataRow
        
        Private tableMovimenti_Abilitati As Movimenti_AbilitatiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMovimenti_Abilitati = CType(Me.Table,Movimenti_AbilitatiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idTipoMovimento() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMovimenti_Abilitati.idTipoMovimentoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'idTipoMovimento' in table 'Movimenti_Abilitati' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimenti_Abilitati.idTipoMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodiceTipoMovimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableMovimenti_Abilitati.CodiceTipoMovimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CodiceTipoMovimento' in table 'Movimenti_Abilitati' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimenti_Abilitati.CodiceTipoMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescrizioneTipoMovimento() As String
            Get
                Try 
                    Return CType(Me(Me.tableMovimenti_Abilitati.DescrizioneTipoMovimentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DescrizioneTipoMovimento' in table 'Movimenti_Abilitati' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMovimenti_Abilitati.DescrizioneTipoMovimentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidTipoMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableMovimenti_Abilitati.idTipoMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidTipoMovimentoNull()
            Me(Me.tableMovimenti_Abilitati.idTipoMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodiceTipoMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableMovimenti_Abilitati.CodiceTipoMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodiceTipoMovimentoNull()
            Me(Me.tableMovimenti_Abilitati.CodiceTipoMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescrizioneTipoMovimentoNull() As Boolean
            Return Me.IsNull(Me.tableMovimenti_Abilitati.DescrizioneTipoMovimentoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescrizioneTipoMovimentoNull()
            Me(Me.tableMovimenti_Abilitati.DescrizioneTipoMovimentoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
