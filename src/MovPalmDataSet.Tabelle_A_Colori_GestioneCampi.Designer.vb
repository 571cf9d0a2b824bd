Partial Public Class MovPalmDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class A_ColoriDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event A_ColoriRowChanging As A_ColoriRowChangeEventHandler
        
        Public Event A_ColoriRowChanged As A_ColoriRowChangeEventHandler
        
        Public Event A_ColoriRowDeleting As A_ColoriRowChangeEventHandler
        
        Public Event A_ColoriRowDeleted As A_ColoriRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddA_ColoriRow(ByVal row As A_ColoriRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddA_ColoriRow(ByVal Id As Integer, ByVal Colore As String, ByVal Descrizione As String, ByVal idArticolo As Integer, ByVal idColoritura As String) As A_ColoriRow
            Dim rowA_ColoriRow As A_ColoriRow = CType(Me.NewRow,A_ColoriRow)
            Dim columnValuesArray() As Object = New Object() {Id, Colore, Descrizione, idArticolo, idColoritura}
            rowA_ColoriRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowA_ColoriRow)
            Return rowA_ColoriRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindById(ByVal Id As Integer) As A_ColoriRow
            Return CType(Me.Rows.Find(New Object() {Id}),A_ColoriRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As A_ColoriDataTable = CType(MyBase.Clone,A_ColoriDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New A_ColoriDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnId = Me.Columns("Id")
            Me.columnColore = Me.Columns("Colore")
            Me.columnDescrizione = Me.Columns("Descrizione")
            Me.columnidArticolo = Me.Columns("idArticolo")
            Me.columnidColoritura = Me.Columns("idColoritura")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnId)
            Me.columnColore = New Global.System.Data.DataColumn("Colore", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnColore)
            Me.columnDescrizione = New Global.System.Data.DataColumn("Descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDescrizione)
            Me.columnidArticolo = New Global.System.Data.DataColumn("idArticolo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnidArticolo)
            Me.columnidColoritura = New Global.System.Data.DataColumn("idColoritura", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnidColoritura)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            Me.columnColore.MaxLength = 10
            Me.columnDescrizione.MaxLength = 40
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewA_ColoriRow() As A_ColoriRow
            Return CType(Me.NewRow,A_ColoriRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New A_ColoriRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(A_ColoriRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.A_ColoriRowChangedEvent) Is Nothing) Then
                RaiseEvent A_ColoriRowChanged(Me, New A_ColoriRowChangeEvent(CType(e.Row,A_ColoriRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.A_ColoriRowChangingEvent) Is Nothing) Then
                RaiseEvent A_ColoriRowChanging(Me, New A_ColoriRowChangeEvent(CType(e.Row,A_ColoriRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.A_ColoriRowDeletedEvent) Is Nothing) Then
                RaiseEvent A_ColoriRowDeleted(Me, New A_ColoriRowChangeEvent(CType(e.Row,A_ColoriRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.A_ColoriRowDeletingEvent) Is Nothing) Then
                RaiseEvent A_ColoriRowDeleting(Me, New A_ColoriRowChangeEvent(CType(e.Row,A_ColoriRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveA_ColoriRow(ByVal row As A_ColoriRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As MovPalmDataSet = New MovPalmDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "A_ColoriDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Public Class Tab_AppoggioDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnnumero As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Tab_Appoggio"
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
        Public ReadOnly Property numeroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnumero
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As Tab_AppoggioRow
            Get
                Return CType(Me.Rows(index),Tab_AppoggioRow)
            End Get
        End Property
        
        Public Event Tab_AppoggioRowChanging As Tab_AppoggioRowChangeEventHandler
        
        Public Event Tab_AppoggioRowChanged As Tab_AppoggioRowChangeEventHandler
        
        Public Event Tab_AppoggioRowDeleting As Tab_AppoggioRowChangeEventHandler
        
        Public Event Tab_AppoggioRowDeleted As Tab_AppoggioRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTab_AppoggioRow(ByVal row As Tab_AppoggioRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTab_AppoggioRow(ByVal numero As Integer) As Tab_AppoggioRow
            Dim rowTab_AppoggioRow As Tab_AppoggioRow = CType(Me.NewRow,Tab_AppoggioRow)
            Dim columnValuesArray() As Object = New Object() {numero}
            rowTab_AppoggioRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTab_AppoggioRow)
            Return rowTab_AppoggioRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Tab_AppoggioDataTable = CType(MyBase.Clone,Tab_AppoggioDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Tab_AppoggioDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnnumero = Me.Columns("numero")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnnumero = New Global.System.Data.DataColumn("numero", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnnumero)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTab_AppoggioRow() As Tab_AppoggioRow
            Return CType(Me.NewRow,Tab_AppoggioRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Tab_AppoggioRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Tab_AppoggioRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Tab_AppoggioRowChangedEvent) Is Nothing) Then
                RaiseEvent Tab_AppoggioRowChanged(Me, New Tab_AppoggioRowChangeEvent(CType(e.Row,Tab_AppoggioRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Tab_AppoggioRowChangingEvent) Is Nothing) Then
                RaiseEvent Tab_AppoggioRowChanging(Me, New Tab_AppoggioRowChangeEvent(CType(e.Row,Tab_AppoggioRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Tab_AppoggioRowDeletedEvent) Is Nothing) Then
                RaiseEvent Tab_AppoggioRowDeleted(Me, New Tab_AppoggioRowChangeEvent(CType(e.Row,Tab_AppoggioRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Tab_AppoggioRowDeletingEvent) Is Nothing) Then
                RaiseEvent Tab_AppoggioRowDeleting(Me, New Tab_AppoggioRowChangeEvent(CType(e.Row,Tab_AppoggioRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTab_AppoggioRow(ByVal row As Tab_AppoggioRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As MovPalmDataSet = New MovPalmDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Tab_AppoggioDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class A_CausaliDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidCausale As Global.System.Data.DataColumn
        
        Private columnCodiceCausale As Global.System.Data.DataColumn
        
        Private columnDescrizioneCausale As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "A_Causali"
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
        Public ReadOnly Property idCausaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidCausale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodiceCausaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodiceCausale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneCausaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizioneCausale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As A_CausaliRow
            Get
                Return CType(Me.Rows(index),A_CausaliRow)
            End Get
        End Property
        
        Public Event A_CausaliRowChanging As A_CausaliRowChangeEventHandler
        
        Public Event A_CausaliRowChanged As A_CausaliRowChangeEventHandler
        
        Public Event A_CausaliRowDeleting As A_CausaliRowChangeEventHandler
        
        Public Event A_CausaliRowDeleted As A_CausaliRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddA_CausaliRow(ByVal row As A_CausaliRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddA_CausaliRow(ByVal idCausale As Integer, ByVal CodiceCausale As String, ByVal DescrizioneCausale As String) As A_CausaliRow
            Dim rowA_CausaliRow As A_CausaliRow = CType(Me.NewRow,A_CausaliRow)
            Dim columnValuesArray() As Object = New Object() {idCausale, CodiceCausale, DescrizioneCausale}
            rowA_CausaliRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowA_CausaliRow)
            Return rowA_CausaliRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidCausale = MyBase.Columns("idCausale")
            Me.columnCodiceCausale = MyBase.Columns("CodiceCausale")
            Me.columnDescrizioneCausale = MyBase.Columns("DescrizioneCausale")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidCausale = New Global.System.Data.DataColumn("idCausale", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidCausale)
            Me.columnCodiceCausale = New Global.System.Data.DataColumn("CodiceCausale", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodiceCausale)
            Me.columnDescrizioneCausale = New Global.System.Data.DataColumn("DescrizioneCausale", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizioneCausale)
            Me.columnidCausale.AllowDBNull = false
            Me.columnCodiceCausale.MaxLength = 2
            Me.columnDescrizioneCausale.MaxLength = 40
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New A_CausaliRow(builder)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class TipoOperazioneBarcodeDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnDitta_id As Global.System.Data.DataColumn
        
        Private columnDitta_descr As Global.System.Data.DataColumn
        
        Private columnidTipoOperazione As Global.System.Data.DataColumn
        
        Private columnidBarcode As Global.System.Data.DataColumn
        
        Private columnidTipoMovimento As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TipoOperazioneBarcode"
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
        Public ReadOnly Property Ditta_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDitta_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ditta_descrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDitta_descr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTipoOperazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTipoOperazione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idBarcodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidBarcode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTipoMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTipoMovimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDitta_id = MyBase.Columns("Ditta_id")
            Me.columnDitta_descr = MyBase.Columns("Ditta_descr")
            Me.columnidTipoOperazione = MyBase.Columns("idTipoOperazione")
            Me.columnidBarcode = MyBase.Columns("idBarcode")
            Me.columnidTipoMovimento = MyBase.Columns("idTipoMovimento")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDitta_id = New Global.System.Data.DataColumn("Ditta_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDitta_id)
            Me.columnDitta_descr = New Global.System.Data.DataColumn("Ditta_descr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDitta_descr)
            Me.columnidTipoOperazione = New Global.System.Data.DataColumn("idTipoOperazione", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoOperazione)
            Me.columnidBarcode = New Global.System.Data.DataColumn("idBarcode", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidBarcode)
            Me.columnidTipoMovimento = New Global.System.Data.DataColumn("idTipoMovimento", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoMovimento)
            Me.columnDitta_id.AllowDBNull = false
            Me.columnDitta_id.MaxLength = 50
            Me.columnDitta_descr.MaxLength = 50
            Me.columnidTipoOperazione.AllowDBNull = false
            Me.columnidBarcode.AllowDBNull = false
            Me.columnidTipoMovimento.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TipoOperazioneBarcodeRow(builder)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class UtentiDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnidUtente As Global.System.Data.DataColumn
        
        Private columnCodiceUtente As Global.System.Data.DataColumn
        
        Private columnPassword As Global.System.Data.DataColumn
        
        Private columnDescrizioneUtente As Global.System.Data.DataColumn
        
        Private columnidUtenteBradaren As Global.System.Data.DataColumn
        
        Private columnstampante As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Utenti"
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
        Public ReadOnly Property idUtenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidUtente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodiceUtenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodiceUtente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPassword
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneUtenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizioneUtente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idUtenteBradarenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidUtenteBradaren
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stampanteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstampante
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidUtente = MyBase.Columns("idUtente")
            Me.columnCodiceUtente = MyBase.Columns("CodiceUtente")
            Me.columnPassword = MyBase.Columns("Password")
            Me.columnDescrizioneUtente = MyBase.Columns("DescrizioneUtente")
            Me.columnidUtenteBradaren = MyBase.Columns("idUtenteBradaren")
            Me.columnstampante = MyBase.Columns("stampante")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidUtente = New Global.System.Data.DataColumn("idUtente", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidUtente)
            Me.columnCodiceUtente = New Global.System.Data.DataColumn("CodiceUtente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodiceUtente)
            Me.columnPassword = New Global.System.Data.DataColumn("Password", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPassword)
            Me.columnDescrizioneUtente = New Global.System.Data.DataColumn("DescrizioneUtente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizioneUtente)
            Me.columnidUtenteBradaren = New Global.System.Data.DataColumn("idUtenteBradaren", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidUtenteBradaren)
            Me.columnstampante = New Global.System.Data.DataColumn("stampante", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstampante)
            Me.columnidUtente.AllowDBNull = false
            Me.columnCodiceUtente.MaxLength = 50
            Me.columnPassword.MaxLength = 50
            Me.columnDescrizioneUtente.MaxLength = 30
            Me.columnidUtenteBradaren.AllowDBNull = false
            Me.columnidUtenteBradaren.MaxLength = 8
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New UtentiRow(builder)
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class GestioneCampiDataTable
        Inherits Global.System.Data.DataTable
        
        Private columnidTipoOperazione As Global.System.Data.DataColumn
        
        Private columnidTipoMovimento As Global.System.Data.DataColumn
        
        Private columnidUtente As Global.System.Data.DataColumn
        
        Private columnCampo As Global.System.Data.DataColumn
        
        Private columnFlag_visualizza As Global.System.Data.DataColumn
        
        Private columnFlag_digita As Global.System.Data.DataColumn
        
        Private columnFlag_set As Global.System.Data.DataColumn
        
        Private columnFlag_MostraDescrizione As Global.System.Data.DataColumn
        
        Private columnDefault1 As Global.System.Data.DataColumn
        
        Private columnDefault2 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "GestioneCampi"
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
        Public ReadOnly Property idTipoOperazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTipoOperazione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idTipoMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTipoMovimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idUtenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidUtente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CampoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCampo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Flag_visualizzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlag_visualizza
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Flag_digitaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlag_digita
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Flag_setColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlag_set
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Flag_MostraDescrizioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlag_MostraDescrizione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Default1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDefault1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Default2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDefault2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidTipoOperazione = MyBase.Columns("idTipoOperazione")
            Me.columnidTipoMovimento = MyBase.Columns("idTipoMovimento")
            Me.columnidUtente = MyBase.Columns("idUtente")
            Me.columnCampo = MyBase.Columns("Campo")
            Me.columnFlag_visualizza = MyBase.Columns("Flag_visualizza")
            Me.columnFlag_digita = MyBase.Columns("Flag_digita")
            Me.columnFlag_set = MyBase.Columns("Flag_set")
            Me.columnFlag_MostraDescrizione = MyBase.Columns("Flag_MostraDescrizione")
            Me.columnDefault1 = MyBase.Columns("Default1")
            Me.columnDefault2 = MyBase.Columns("Default2")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidTipoOperazione = New Global.System.Data.DataColumn("idTipoOperazione", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoOperazione)
            Me.columnidTipoMovimento = New Global.System.Data.DataColumn("idTipoMovimento", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoMovimento)
            Me.columnidUtente = New Global.System.Data.DataColumn("idUtente", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidUtente)
            Me.columnCampo = New Global.System.Data.DataColumn("Campo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCampo)
            Me.columnFlag_visualizza = New Global.System.Data.DataColumn("Flag_visualizza", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlag_visualizza)
            Me.columnFlag_digita = New Global.System.Data.DataColumn("Flag_digita", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlag_digita)
            Me.columnFlag_set = New Global.System.Data.DataColumn("Flag_set", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlag_set)
            Me.columnFlag_MostraDescrizione = New Global.System.Data.DataColumn("Flag_MostraDescrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlag_MostraDescrizione)
            Me.columnDefault1 = New Global.System.Data.DataColumn("Default1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefault1)
            Me.columnDefault2 = New Global.System.Data.DataColumn("Default2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDefault2)
            Me.columnidTipoOperazione.AllowDBNull = false
            Me.columnidTipoMovimento.AllowDBNull = false
            Me.columnidUtente.AllowDBNull = false
            Me.columnCampo.AllowDBNull = false
            Me.columnCampo.MaxLength = 50
            Me.columnFlag_visualizza.AllowDBNull = false
            Me.columnFlag_visualizza.MaxLength = 1
            Me.columnFlag_digita.AllowDBNull = false
            Me.columnFlag_digita.MaxLength = 1
            Me.columnFlag_set.AllowDBNull = false
            Me.columnFlag_set.MaxLength = 1
            Me.columnFlag_MostraDescrizione.AllowDBNull = false
            Me.columnFlag_MostraDescrizione.MaxLength = 1
            Me.columnDefault1.MaxLength = 20
            Me.columnDefault2.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GestioneCampiRow(builder)
        End Function
    End Class
    
End Class
