Option Strict Off
Option Explicit On

Partial Public Class MovPalmDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Operazioni_AbilitateDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidTipoOperazione As Global.System.Data.DataColumn
        
        Private columnDescrizioneTipoOperazione As Global.System.Data.DataColumn
        
        Private columnCodiceTipoOperazione As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Operazioni_Abilitate"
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
        Public ReadOnly Property DescrizioneTipoOperazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizioneTipoOperazione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodiceTipoOperazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodiceTipoOperazione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As Operazioni_AbilitateRow
            Get
                Return CType(Me.Rows(index),Operazioni_AbilitateRow)
            End Get
        End Property
        
        Public Event Operazioni_AbilitateRowChanging As Operazioni_AbilitateRowChangeEventHandler
        
        Public Event Operazioni_AbilitateRowChanged As Operazioni_AbilitateRowChangeEventHandler
        
        Public Event Operazioni_AbilitateRowDeleting As Operazioni_AbilitateRowChangeEventHandler
        
        Public Event Operazioni_AbilitateRowDeleted As Operazioni_AbilitateRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddOperazioni_AbilitateRow(ByVal row As Operazioni_AbilitateRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddOperazioni_AbilitateRow(ByVal idTipoOperazione As Integer, ByVal DescrizioneTipoOperazione As String, ByVal CodiceTipoOperazione As String) As Operazioni_AbilitateRow
            Dim rowOperazioni_AbilitateRow As Operazioni_AbilitateRow = CType(Me.NewRow,Operazioni_AbilitateRow)
            Dim columnValuesArray() As Object = New Object() {idTipoOperazione, DescrizioneTipoOperazione, CodiceTipoOperazione}
            rowOperazioni_AbilitateRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowOperazioni_AbilitateRow)
            Return rowOperazioni_AbilitateRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Operazioni_AbilitateDataTable = CType(MyBase.Clone,Operazioni_AbilitateDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Operazioni_AbilitateDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidTipoOperazione = MyBase.Columns("idTipoOperazione")
            Me.columnDescrizioneTipoOperazione = MyBase.Columns("DescrizioneTipoOperazione")
            Me.columnCodiceTipoOperazione = MyBase.Columns("CodiceTipoOperazione")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidTipoOperazione = New Global.System.Data.DataColumn("idTipoOperazione", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoOperazione)
            Me.columnDescrizioneTipoOperazione = New Global.System.Data.DataColumn("DescrizioneTipoOperazione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizioneTipoOperazione)
            Me.columnCodiceTipoOperazione = New Global.System.Data.DataColumn("CodiceTipoOperazione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodiceTipoOperazione)
            Me.columnidTipoOperazione.ReadOnly = true
            Me.columnDescrizioneTipoOperazione.ReadOnly = true
            Me.columnDescrizioneTipoOperazione.MaxLength = 30
            Me.columnCodiceTipoOperazione.ReadOnly = true
            Me.columnCodiceTipoOperazione.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewOperazioni_AbilitateRow() As Operazioni_AbilitateRow
            Return CType(Me.NewRow,Operazioni_AbilitateRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Operazioni_AbilitateRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Operazioni_AbilitateRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Operazioni_AbilitateRowChangedEvent) Is Nothing) Then
                RaiseEvent Operazioni_AbilitateRowChanged(Me, New Operazioni_AbilitateRowChangeEvent(CType(e.Row,Operazioni_AbilitateRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Operazioni_AbilitateRowChangingEvent) Is Nothing) Then
                RaiseEvent Operazioni_AbilitateRowChanging(Me, New Operazioni_AbilitateRowChangeEvent(CType(e.Row,Operazioni_AbilitateRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Operazioni_AbilitateRowDeletedEvent) Is Nothing) Then
                RaiseEvent Operazioni_AbilitateRowDeleted(Me, New Operazioni_AbilitateRowChangeEvent(CType(e.Row,Operazioni_AbilitateRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Operazioni_AbilitateRowDeletingEvent) Is Nothing) Then
                RaiseEvent Operazioni_AbilitateRowDeleting(Me, New Operazioni_AbilitateRowChangeEvent(CType(e.Row,Operazioni_AbilitateRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveOperazioni_AbilitateRow(ByVal row As Operazioni_AbilitateRow)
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
            attribute2.FixedValue = "Operazioni_AbilitateDataTable"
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
    Partial Public Class Movimenti_AbilitatiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidTipoMovimento As Global.System.Data.DataColumn
        
        Private columnCodiceTipoMovimento As Global.System.Data.DataColumn
        
        Private columnDescrizioneTipoMovimento As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Movimenti_Abilitati"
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
        Public ReadOnly Property idTipoMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidTipoMovimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodiceTipoMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodiceTipoMovimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneTipoMovimentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizioneTipoMovimento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As Movimenti_AbilitatiRow
            Get
                Return CType(Me.Rows(index),Movimenti_AbilitatiRow)
            End Get
        End Property
        
        Public Event Movimenti_AbilitatiRowChanging As Movimenti_AbilitatiRowChangeEventHandler
        
        Public Event Movimenti_AbilitatiRowChanged As Movimenti_AbilitatiRowChangeEventHandler
        
        Public Event Movimenti_AbilitatiRowDeleting As Movimenti_AbilitatiRowChangeEventHandler
        
        Public Event Movimenti_AbilitatiRowDeleted As Movimenti_AbilitatiRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddMovimenti_AbilitatiRow(ByVal row As Movimenti_AbilitatiRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddMovimenti_AbilitatiRow(ByVal idTipoMovimento As Integer, ByVal CodiceTipoMovimento As String, ByVal DescrizioneTipoMovimento As String) As Movimenti_AbilitatiRow
            Dim rowMovimenti_AbilitatiRow As Movimenti_AbilitatiRow = CType(Me.NewRow,Movimenti_AbilitatiRow)
            Dim columnValuesArray() As Object = New Object() {idTipoMovimento, CodiceTipoMovimento, DescrizioneTipoMovimento}
            rowMovimenti_AbilitatiRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMovimenti_AbilitatiRow)
            Return rowMovimenti_AbilitatiRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Movimenti_AbilitatiDataTable = CType(MyBase.Clone,Movimenti_AbilitatiDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Movimenti_AbilitatiDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidTipoMovimento = MyBase.Columns("idTipoMovimento")
            Me.columnCodiceTipoMovimento = MyBase.Columns("CodiceTipoMovimento")
            Me.columnDescrizioneTipoMovimento = MyBase.Columns("DescrizioneTipoMovimento")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidTipoMovimento = New Global.System.Data.DataColumn("idTipoMovimento", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidTipoMovimento)
            Me.columnCodiceTipoMovimento = New Global.System.Data.DataColumn("CodiceTipoMovimento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodiceTipoMovimento)
            Me.columnDescrizioneTipoMovimento = New Global.System.Data.DataColumn("DescrizioneTipoMovimento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizioneTipoMovimento)
            Me.columnidTipoMovimento.ReadOnly = true
            Me.columnCodiceTipoMovimento.ReadOnly = true
            Me.columnCodiceTipoMovimento.MaxLength = 1
            Me.columnDescrizioneTipoMovimento.ReadOnly = true
            Me.columnDescrizioneTipoMovimento.MaxLength = 30
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewMovimenti_AbilitatiRow() As Movimenti_AbilitatiRow
            Return CType(Me.NewRow,Movimenti_AbilitatiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Movimenti_AbilitatiRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Movimenti_AbilitatiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Movimenti_AbilitatiRowChangedEvent) Is Nothing) Then
                RaiseEvent Movimenti_AbilitatiRowChanged(Me, New Movimenti_AbilitatiRowChangeEvent(CType(e.Row,Movimenti_AbilitatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Movimenti_AbilitatiRowChangingEvent) Is Nothing) Then
                RaiseEvent Movimenti_AbilitatiRowChanging(Me, New Movimenti_AbilitatiRowChangeEvent(CType(e.Row,Movimenti_AbilitatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Movimenti_AbilitatiRowDeletedEvent) Is Nothing) Then
                RaiseEvent Movimenti_AbilitatiRowDeleted(Me, New Movimenti_AbilitatiRowChangeEvent(CType(e.Row,Movimenti_AbilitatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Movimenti_AbilitatiRowDeletingEvent) Is Nothing) Then
                RaiseEvent Movimenti_AbilitatiRowDeleting(Me, New Movimenti_AbilitatiRowChangeEvent(CType(e.Row,Movimenti_AbilitatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveMovimenti_AbilitatiRow(ByVal row As Movimenti_AbilitatiRow)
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
            attribute2.FixedValue = "Movimenti_AbilitatiDataTable"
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
    Partial Public Class SiglaMandatoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSiglaMandato As Global.System.Data.DataColumn
        
        Private columnidTipoOperazione As Global.System.Data.DataColumn
        
        Private columnidTipoMovimento As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SiglaMandato"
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
        Public ReadOnly Property SiglaMandatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSiglaMandato
            End Get
        End Property
        
    End Class
    
End Class
