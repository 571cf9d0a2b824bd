Option Strict Off
Option Explicit On

Partial Public Class MovPalmDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class InvioRientroDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As InvioRientroRow
            Get
                Return CType(Me.Rows(index),InvioRientroRow)
            End Get
        End Property
        
        Public Event InvioRientroRowChanging As InvioRientroRowChangeEventHandler
        
        Public Event InvioRientroRowChanged As InvioRientroRowChangeEventHandler
        
        Public Event InvioRientroRowDeleting As InvioRientroRowChangeEventHandler
        
        Public Event InvioRientroRowDeleted As InvioRientroRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddInvioRientroRow(ByVal row As InvioRientroRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddInvioRientroRow(ByVal idTipoOperazione As Integer, ByVal idTipoMovimento As Integer, ByVal descrizione As String, ByVal data_mandato As Boolean, ByVal sigla_mandato As String, ByVal causale As String, ByVal nome_stored As String, ByVal magazzino_in As String, ByVal idUtente As Integer, ByVal telaio As Boolean, ByVal modifica As Boolean) As InvioRientroRow
            Dim rowInvioRientroRow As InvioRientroRow = CType(Me.NewRow,InvioRientroRow)
            Dim columnValuesArray() As Object = New Object() {idTipoOperazione, idTipoMovimento, descrizione, data_mandato, sigla_mandato, causale, nome_stored, magazzino_in, idUtente, telaio, modifica}
            rowInvioRientroRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowInvioRientroRow)
            Return rowInvioRientroRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByidTipoOperazioneidTipoMovimentodescrizione(ByVal idTipoOperazione As Integer, ByVal idTipoMovimento As Integer, ByVal descrizione As String) As InvioRientroRow
            Return CType(Me.Rows.Find(New Object() {idTipoOperazione, idTipoMovimento, descrizione}),InvioRientroRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InvioRientroDataTable = CType(MyBase.Clone,InvioRientroDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InvioRientroDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidTipoOperazione = MyBase.Columns("idTipoOperazione")
            Me.columnidTipoMovimento = MyBase.Columns("idTipoMovimento")
            Me.columndescrizione = MyBase.Columns("descrizione")
            Me.columndata_mandato = MyBase.Columns("data_mandato")
            Me.columnsigla_mandato = MyBase.Columns("sigla_mandato")
            Me.columncausale = MyBase.Columns("causale")
            Me.columnnome_stored = MyBase.Columns("nome_stored")
            Me.columnmagazzino_in = MyBase.Columns("magazzino_in")
            Me.columnidUtente = MyBase.Columns("idUtente")
            Me.columntelaio = MyBase.Columns("telaio")
            Me.columnmodifica = MyBase.Columns("modifica")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidTipoOperazione = New Global.System.Data.DataColumn("idTipoOperazione", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoOperazione)
            Me.columnidTipoMovimento = New Global.System.Data.DataColumn("idTipoMovimento", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoMovimento)
            Me.columndescrizione = New Global.System.Data.DataColumn("descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescrizione)
            Me.columndata_mandato = New Global.System.Data.DataColumn("data_mandato", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndata_mandato)
            Me.columnsigla_mandato = New Global.System.Data.DataColumn("sigla_mandato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsigla_mandato)
            Me.columncausale = New Global.System.Data.DataColumn("causale", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncausale)
            Me.columnnome_stored = New Global.System.Data.DataColumn("nome_stored", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnome_stored)
            Me.columnmagazzino_in = New Global.System.Data.DataColumn("magazzino_in", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmagazzino_in)
            Me.columnidUtente = New Global.System.Data.DataColumn("idUtente", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidUtente)
            Me.columntelaio = New Global.System.Data.DataColumn("telaio", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelaio)
            Me.columnmodifica = New Global.System.Data.DataColumn("modifica", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodifica)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnidTipoOperazione, Me.columnidTipoMovimento, Me.columndescrizione}, true))
            Me.columnidTipoOperazione.AllowDBNull = false
            Me.columnidTipoMovimento.AllowDBNull = false
            Me.columndescrizione.AllowDBNull = false
            Me.columndescrizione.MaxLength = 50
            Me.columnsigla_mandato.MaxLength = 1
            Me.columncausale.MaxLength = 2
            Me.columnnome_stored.MaxLength = 20
            Me.columnmagazzino_in.MaxLength = 6
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewInvioRientroRow() As InvioRientroRow
            Return CType(Me.NewRow,InvioRientroRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InvioRientroRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InvioRientroRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.InvioRientroRowChangedEvent) Is Nothing) Then
                RaiseEvent InvioRientroRowChanged(Me, New InvioRientroRowChangeEvent(CType(e.Row,InvioRientroRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.InvioRientroRowChangingEvent) Is Nothing) Then
                RaiseEvent InvioRientroRowChanging(Me, New InvioRientroRowChangeEvent(CType(e.Row,InvioRientroRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.InvioRientroRowDeletedEvent) Is Nothing) Then
                RaiseEvent InvioRientroRowDeleted(Me, New InvioRientroRowChangeEvent(CType(e.Row,InvioRientroRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.InvioRientroRowDeletingEvent) Is Nothing) Then
                RaiseEvent InvioRientroRowDeleting(Me, New InvioRientroRowChangeEvent(CType(e.Row,InvioRientroRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveInvioRientroRow(ByVal row As InvioRientroRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As MovPalmDataSet = New MovPalmDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "InvioRientroDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SistemaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDitta As Global.System.Data.DataColumn
        
        Private columnSigla As Global.System.Data.DataColumn
        
        Private columnTipoPezza As Global.System.Data.DataColumn
        
        Private columnData_aggiornamento As Global.System.Data.DataColumn
        
        Private columnAggiornamento As Global.System.Data.DataColumn
        
        Private columnArticoli_Bradaren As Global.System.Data.DataColumn
        
        Private columnColori_Bradaren As Global.System.Data.DataColumn
        
        Private columnControllo_Attivato As Global.System.Data.DataColumn
        
        Private columnBarcodePezza As Global.System.Data.DataColumn
        
        Private columnBarcodeUbicazione As Global.System.Data.DataColumn
        
        Private columnCausaleConsumo As Global.System.Data.DataColumn
        
        Private columnPezzaAlternativa As Global.System.Data.DataColumn
        
        Private columnPrelievoChkDispo As Global.System.Data.DataColumn
        
        Private columnInvioFilatiTess As Global.System.Data.DataColumn
        
        Private columnVenditaPezzePerc As Global.System.Data.DataColumn
        
        Private columnPezzaDa8a7 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Sistema"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DittaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDitta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SiglaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSigla
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TipoPezzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoPezza
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Data_aggiornamentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnData_aggiornamento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AggiornamentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAggiornamento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Articoli_BradarenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArticoli_Bradaren
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Colori_BradarenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColori_Bradaren
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Controllo_AttivatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnControllo_Attivato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BarcodePezzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBarcodePezza
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BarcodeUbicazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBarcodeUbicazione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CausaleConsumoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCausaleConsumo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PezzaAlternativaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPezzaAlternativa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrelievoChkDispoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrelievoChkDispo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InvioFilatiTessColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvioFilatiTess
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VenditaPezzePercColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVenditaPezzePerc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PezzaDa8a7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPezzaDa8a7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SistemaRow
            Get
                Return CType(Me.Rows(index),SistemaRow)
            End Get
        End Property
        
        Public Event SistemaRowChanging As SistemaRowChangeEventHandler
        
        Public Event SistemaRowChanged As SistemaRowChangeEventHandler
        
        Public Event SistemaRowDeleting As SistemaRowChangeEventHandler
        
        Public Event SistemaRowDeleted As SistemaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSistemaRow(ByVal row As SistemaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSistemaRow(ByVal Ditta As String, ByVal Sigla As String, ByVal TipoPezza As String, ByVal Data_aggiornamento As String, ByVal Aggiornamento As Integer, ByVal Articoli_Bradaren As Short, ByVal Colori_Bradaren As Short, ByVal Controllo_Attivato As Integer, ByVal BarcodePezza As Boolean, ByVal BarcodeUbicazione As Boolean, ByVal CausaleConsumo As String, ByVal PezzaAlternativa As Short, ByVal PrelievoChkDispo As Boolean, ByVal InvioFilatiTess As Short, ByVal VenditaPezzePerc As Single, ByVal PezzaDa8a7 As Boolean) As SistemaRow
            Dim rowSistemaRow As SistemaRow = CType(Me.NewRow,SistemaRow)
            Dim columnValuesArray() As Object = New Object() {Ditta, Sigla, TipoPezza, Data_aggiornamento, Aggiornamento, Articoli_Bradaren, Colori_Bradaren, Controllo_Attivato, BarcodePezza, BarcodeUbicazione, CausaleConsumo, PezzaAlternativa, PrelievoChkDispo, InvioFilatiTess, VenditaPezzePerc, PezzaDa8a7}
            rowSistemaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSistemaRow)
            Return rowSistemaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SistemaDataTable = CType(MyBase.Clone,SistemaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SistemaDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDitta = MyBase.Columns("Ditta")
            Me.columnSigla = MyBase.Columns("Sigla")
            Me.columnTipoPezza = MyBase.Columns("TipoPezza")
            Me.columnData_aggiornamento = MyBase.Columns("Data_aggiornamento")
            Me.columnAggiornamento = MyBase.Columns("Aggiornamento")
            Me.columnArticoli_Bradaren = MyBase.Columns("Articoli_Bradaren")
            Me.columnColori_Bradaren = MyBase.Columns("Colori_Bradaren")
            Me.columnControllo_Attivato = MyBase.Columns("Controllo_Attivato")
            Me.columnBarcodePezza = MyBase.Columns("BarcodePezza")
            Me.columnBarcodeUbicazione = MyBase.Columns("BarcodeUbicazione")
            Me.columnCausaleConsumo = MyBase.Columns("CausaleConsumo")
            Me.columnPezzaAlternativa = MyBase.Columns("PezzaAlternativa")
            Me.columnPrelievoChkDispo = MyBase.Columns("PrelievoChkDispo")
            Me.columnInvioFilatiTess = MyBase.Columns("InvioFilatiTess")
            Me.columnVenditaPezzePerc = MyBase.Columns("VenditaPezzePerc")
            Me.columnPezzaDa8a7 = MyBase.Columns("PezzaDa8a7")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDitta = New Global.System.Data.DataColumn("Ditta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDitta)
            Me.columnSigla = New Global.System.Data.DataColumn("Sigla", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSigla)
            Me.columnTipoPezza = New Global.System.Data.DataColumn("TipoPezza", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoPezza)
            Me.columnData_aggiornamento = New Global.System.Data.DataColumn("Data_aggiornamento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnData_aggiornamento)
            Me.columnAggiornamento = New Global.System.Data.DataColumn("Aggiornamento", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAggiornamento)
            Me.columnArticoli_Bradaren = New Global.System.Data.DataColumn("Articoli_Bradaren", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArticoli_Bradaren)
            Me.columnColori_Bradaren = New Global.System.Data.DataColumn("Colori_Bradaren", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColori_Bradaren)
            Me.columnControllo_Attivato = New Global.System.Data.DataColumn("Controllo_Attivato", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnControllo_Attivato)
            Me.columnBarcodePezza = New Global.System.Data.DataColumn("BarcodePezza", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBarcodePezza)
            Me.columnBarcodeUbicazione = New Global.System.Data.DataColumn("BarcodeUbicazione", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBarcodeUbicazione)
            Me.columnCausaleConsumo = New Global.System.Data.DataColumn("CausaleConsumo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCausaleConsumo)
            Me.columnPezzaAlternativa = New Global.System.Data.DataColumn("PezzaAlternativa", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPezzaAlternativa)
            Me.columnPrelievoChkDispo = New Global.System.Data.DataColumn("PrelievoChkDispo", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrelievoChkDispo)
            Me.columnInvioFilatiTess = New Global.System.Data.DataColumn("InvioFilatiTess", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInvioFilatiTess)
            Me.columnVenditaPezzePerc = New Global.System.Data.DataColumn("VenditaPezzePerc", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVenditaPezzePerc)
            Me.columnPezzaDa8a7 = New Global.System.Data.DataColumn("PezzaDa8a7", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPezzaDa8a7)
            Me.columnDitta.AllowDBNull = false
            Me.columnDitta.MaxLength = 10
            Me.columnSigla.MaxLength = 10
            Me.columnTipoPezza.MaxLength = 1
            Me.columnData_aggiornamento.MaxLength = 20
            Me.columnArticoli_Bradaren.AllowDBNull = false
            Me.columnColori_Bradaren.AllowDBNull = false
            Me.columnCausaleConsumo.MaxLength = 2
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSistemaRow() As SistemaRow
            Return CType(Me.NewRow,SistemaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SistemaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SistemaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SistemaRowChangedEvent) Is Nothing) Then
                RaiseEvent SistemaRowChanged(Me, New SistemaRowChangeEvent(CType(e.Row,SistemaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SistemaRowChangingEvent) Is Nothing) Then
                RaiseEvent SistemaRowChanging(Me, New SistemaRowChangeEvent(CType(e.Row,SistemaRow), e.Action))
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class A_TagliePosizionaliDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnidTaglia As Global.System.Data.DataColumn
        
        Private columnidPosizionale As Global.System.Data.DataColumn
        
        Private columnDescrizioneTaglia As Global.System.Data.DataColumn
        
        Private columnCodiceTaglia As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "A_TagliePosizionali"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTagliaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTaglia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idPosizionaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidPosizionale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneTagliaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizioneTaglia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodiceTagliaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodiceTaglia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidTaglia = MyBase.Columns("idTaglia")
            Me.columnidPosizionale = MyBase.Columns("idPosizionale")
            Me.columnDescrizioneTaglia = MyBase.Columns("DescrizioneTaglia")
            Me.columnCodiceTaglia = MyBase.Columns("CodiceTaglia")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidTaglia = New Global.System.Data.DataColumn("idTaglia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTaglia)
            Me.columnidPosizionale = New Global.System.Data.DataColumn("idPosizionale", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidPosizionale)
            Me.columnDescrizioneTaglia = New Global.System.Data.DataColumn("DescrizioneTaglia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizioneTaglia)
            Me.columnCodiceTaglia = New Global.System.Data.DataColumn("CodiceTaglia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodiceTaglia)
            Me.columnidTaglia.AllowDBNull = false
            Me.columnidPosizionale.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New A_TagliePosizionaliRow(builder)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class A_ArticoliPosizionaliDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnidArticolo As Global.System.Data.DataColumn
        
        Private columnidTaglia As Global.System.Data.DataColumn
        
        Private columnidPosizionale As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "A_ArticoliPosizionali"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idArticoloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidArticolo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTagliaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTaglia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idPosizionaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidPosizionale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidArticolo = MyBase.Columns("idArticolo")
            Me.columnidTaglia = MyBase.Columns("idTaglia")
            Me.columnidPosizionale = MyBase.Columns("idPosizionale")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidArticolo = New Global.System.Data.DataColumn("idArticolo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidArticolo)
            Me.columnidTaglia = New Global.System.Data.DataColumn("idTaglia", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTaglia)
            Me.columnidPosizionale = New Global.System.Data.DataColumn("idPosizionale", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidPosizionale)
            Me.columnidArticolo.AllowDBNull = false
            Me.columnidTaglia.AllowDBNull = false
            Me.columnidPosizionale.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New A_ArticoliPosizionaliRow(builder)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class A_BarcodeDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnCodiceBarcode As Global.System.Data.DataColumn
        
        Private columnidArticolo As Global.System.Data.DataColumn
        
        Private columnidColore As Global.System.Data.DataColumn
        
        Private columnidPosizionale As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "A_Barcode"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodiceBarcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodiceBarcode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idArticoloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidArticolo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idColoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidColore
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idPosizionaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidPosizionale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCodiceBarcode = MyBase.Columns("CodiceBarcode")
            Me.columnidArticolo = MyBase.Columns("idArticolo")
            Me.columnidColore = MyBase.Columns("idColore")
            Me.columnidPosizionale = MyBase.Columns("idPosizionale")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCodiceBarcode = New Global.System.Data.DataColumn("CodiceBarcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodiceBarcode)
            Me.columnidArticolo = New Global.System.Data.DataColumn("idArticolo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidArticolo)
            Me.columnidColore = New Global.System.Data.DataColumn("idColore", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidColore)
            Me.columnidPosizionale = New Global.System.Data.DataColumn("idPosizionale", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidPosizionale)
            Me.columnCodiceBarcode.AllowDBNull = false
            Me.columnidArticolo.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New A_BarcodeRow(builder)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class A_VelocizzaDataTable
        Inherits Global.System.Data.DataTable
        
        Private columncodice As Global.System.Data.DataColumn
        
        Private columndescrizione As Global.System.Data.DataColumn
        
        Private columnsigla_mandato As Global.System.Data.DataColumn
        
        Private columnutente As Global.System.Data.DataColumn
        
        Private columncausale As Global.System.Data.DataColumn
        
        Private columnmagazzino_in As Global.System.Data.DataColumn
        
        Private columnmagazzino_out As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "A_Velocizza"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property codiceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncodice
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property descrizioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndescrizione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sigla_mandatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsigla_mandato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property utenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnutente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property causaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncausale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property magazzino_inColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmagazzino_in
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property magazzino_outColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmagazzino_out
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncodice = MyBase.Columns("codice")
            Me.columndescrizione = MyBase.Columns("descrizione")
            Me.columnsigla_mandato = MyBase.Columns("sigla_mandato")
            Me.columnutente = MyBase.Columns("utente")
            Me.columncausale = MyBase.Columns("causale")
            Me.columnmagazzino_in = MyBase.Columns("magazzino_in")
            Me.columnmagazzino_out = MyBase.Columns("magazzino_out")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncodice = New Global.System.Data.DataColumn("codice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncodice)
            Me.columndescrizione = New Global.System.Data.DataColumn("descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescrizione)
            Me.columnsigla_mandato = New Global.System.Data.DataColumn("sigla_mandato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsigla_mandato)
            Me.columnutente = New Global.System.Data.DataColumn("utente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnutente)
            Me.columncausale = New Global.System.Data.DataColumn("causale", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncausale)
            Me.columnmagazzino_in = New Global.System.Data.DataColumn("magazzino_in", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmagazzino_in)
            Me.columnmagazzino_out = New Global.System.Data.DataColumn("magazzino_out", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmagazzino_out)
            Me.columncodice.AllowDBNull = false
            Me.columncodice.MaxLength = 8
            Me.columndescrizione.MaxLength = 40
            Me.columnsigla_mandato.MaxLength = 1
            Me.columnutente.MaxLength = 8
            Me.columncausale.MaxLength = 2
            Me.columnmagazzino_in.MaxLength = 6
            Me.columnmagazzino_out.MaxLength = 6
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New A_VelocizzaRow(builder)
        End Function
    End Class
    
End Class
