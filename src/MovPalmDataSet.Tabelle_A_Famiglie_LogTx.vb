Partial Public Class MovPalmDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class A_FamiglieDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Builds an empty A_Famiglie table. TableName is set before InitClass, so the name is
        ''' already in place when the columns are created.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "A_Famiglie"
            ' InitClass runs between BeginInit and EndInit, so columns and constraints are defined
            ' as a single initialization step.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies only table-level settings from another table. Unlike the parameterless
        ''' constructor it never calls InitClass, so it creates no columns. The typed column fields
        ''' stay Nothing unless InitVars maps them afterwards.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' The copy constructor sets CaseSensitive, Locale and Namespace only where the source
            ' table differs from its DataSet; otherwise the values are inherited from the
            ' containing DataSet. table.DataSet must not be Nothing, or these comparisons throw.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture name string.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied in every case, without any comparison against
            ' the DataSet's values.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The column accessors return fields set by InitClass or by InitVars. They do no lookup by
        ''' name on each call, so they go stale if those fields are not refreshed after the table's
        ''' columns change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FamigliaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFamiglia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizione
            End Get
        End Property
        
        ''' <summary>
        ''' Count equals Rows.Count. Rows that are marked Deleted but not yet accepted are therefore
        ''' still counted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexes into Rows and casts the result to the typed row. An index outside 0 to Count - 1
        ''' throws. A row in the Deleted state can be returned, but reading its current values
        ''' throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As A_FamiglieRow
            Get
                Return CType(Me.Rows(index),A_FamiglieRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Adds a row made by NewA_FamiglieRow. Rows.Add throws if the row already belongs to a
        ''' table, so the same row object cannot be added twice.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddA_FamiglieRow(ByVal row As A_FamiglieRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a row in one call, and returns it so the caller can keep using
        ''' it. Each value is checked against its column's type and MaxLength while ItemArray is
        ''' assigned, so an invalid value throws before the row is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddA_FamiglieRow(ByVal Famiglia As String, ByVal Descrizione As String) As A_FamiglieRow
            Dim rowA_FamiglieRow As A_FamiglieRow = CType(Me.NewRow,A_FamiglieRow)
            ' The value order must match the column order created in InitClass: Famiglia, then
            ' Descrizione.
            Dim columnValuesArray() As Object = New Object() {Famiglia, Descrizione}
            rowA_FamiglieRow.ItemArray = columnValuesArray
            ' The row joins the table only here. Until this call, NewRow has produced a detached
            ' row that is not counted in Rows.
            Me.Rows.Add(rowA_FamiglieRow)
            Return rowA_FamiglieRow
        End Function
        
        ''' <summary>
        ''' Enumerates the rows as plain objects. Callers can cast each item to A_FamiglieRow,
        ''' because NewRowFromBuilder builds every row of this table as that type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Clone copies the schema but no rows. MyBase.Clone obtains its new table from
        ''' CreateInstance, which is why the cast to A_FamiglieDataTable succeeds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As A_FamiglieDataTable = CType(MyBase.Clone,A_FamiglieDataTable)
            ' The clone has its own column objects, so the typed column fields are read again by
            ' name. Without this, the accessors would return this table's columns.
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base class calls this whenever it needs a fresh table of the same kind, as in Clone.
        ''' Returning the typed class keeps such copies typed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New A_FamiglieDataTable
        End Function
        
        ''' <summary>
        ''' Re-reads each column field by name from Columns. If no column has that name, the indexer
        ''' returns Nothing and so does the matching accessor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFamiglia = MyBase.Columns("Famiglia")
            Me.columnDescrizione = MyBase.Columns("Descrizione")
        End Sub
        
        ''' <summary>
        ''' Defines the two string columns in a fixed order; that order fixes the ItemArray
        ''' positions that AddA_FamiglieRow fills. Both columns are serialized as XML elements and
        ''' have no expression.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFamiglia = New Global.System.Data.DataColumn("Famiglia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFamiglia)
            Me.columnDescrizione = New Global.System.Data.DataColumn("Descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizione)
            ' A string longer than MaxLength is rejected with an exception when it is assigned.
            ' For example, a nine-character Famiglia fails against the limit of 8.
            Me.columnFamiglia.MaxLength = 8
            ' Descrizione holds at most 30 characters. A 31-character value is rejected on
            ' assignment in the same way as an over-long Famiglia.
            Me.columnDescrizione.MaxLength = 30
        End Sub
        
        ''' <summary>
        ''' Returns a detached row that has this table's columns. It becomes part of the table only
        ''' when it is passed to AddA_FamiglieRow or Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewA_FamiglieRow() As A_FamiglieRow
            Return CType(Me.NewRow,A_FamiglieRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow calls this to build every row. That is what makes the casts to
        ''' A_FamiglieRow in this class valid.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New A_FamiglieRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type this table holds. The base class uses it when it
        ''' creates arrays of rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(A_FamiglieRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so the untyped RowChanged event fires before the typed
            ' one. The Nothing check skips building event arguments when no handler is attached.
            MyBase.OnRowChanged(e)
            If (Not (Me.A_FamiglieRowChangedEvent) Is Nothing) Then
                RaiseEvent A_FamiglieRowChanged(Me, New A_FamiglieRowChangeEvent(CType(e.Row,A_FamiglieRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' RowChanging fires before the change is applied; RowChanged fires after it.
            MyBase.OnRowChanging(e)
            If (Not (Me.A_FamiglieRowChangingEvent) Is Nothing) Then
                RaiseEvent A_FamiglieRowChanging(Me, New A_FamiglieRowChangeEvent(CType(e.Row,A_FamiglieRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after a row has been deleted, with e.Action set to Delete. As in OnRowChanged,
        ''' the typed event follows the base one and fires only when a handler is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.A_FamiglieRowDeletedEvent) Is Nothing) Then
                RaiseEvent A_FamiglieRowDeleted(Me, New A_FamiglieRowChangeEvent(CType(e.Row,A_FamiglieRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' RowDeleting fires before the row is marked deleted; RowDeleted fires after. Handlers
            ' of the second event get a row whose current values can no longer be read.
            MyBase.OnRowDeleting(e)
            If (Not (Me.A_FamiglieRowDeletingEvent) Is Nothing) Then
                RaiseEvent A_FamiglieRowDeleting(Me, New A_FamiglieRowChangeEvent(CType(e.Row,A_FamiglieRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the table at once instead of marking it Deleted, so the
        ''' removal is not kept as a pending change. It throws if the row is not in this table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveA_FamiglieRow(ByVal row As A_FamiglieRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Builds the XML schema type used when this table is serialized: a sequence of wildcard
        ''' elements plus two attributes with fixed values. As a side effect it adds the whole
        ''' DataSet schema to xs, unless a byte-identical schema is already stored under the same
        ''' target namespace.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            ' This new DataSet is used only to read its Namespace and its serializable schema;
            ' none of its data is used.
            Dim ds As MovPalmDataSet = New MovPalmDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue lets the content start with any number
            ' of XML Schema elements, including none. Lax validates them only where a schema is
            ' known.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' At least one diffgram element is required. This is the format that carries row
            ' values together with their change state.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' Fixed attribute values mean a serialized table must name this DataSet's namespace
            ' and, through tableTypeName, the exact table type.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            ' The fixed namespace comes from a new MovPalmDataSet, so it always matches the
            ' DataSet this table belongs to, not any particular instance.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "A_FamiglieDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The set may already hold a schema for this target namespace, for example from
            ' another table of the same DataSet. Each candidate is serialized and compared byte
            ' for byte with dsSchema, so an equal schema is not added twice.
            If xs.Contains(dsSchema.TargetNamespace) Then
                ' Both streams exist only for this comparison. The Finally block closes them even
                ' when the method returns from inside the loop.
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' dsSchema is written once, before the loop. Only the stored candidates are
                    ' rewritten on each pass, into s2.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is reused for every candidate, so it is truncated first; otherwise
                        ' bytes from the previous candidate would remain after a shorter write.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Schemas of different serialized length cannot be equal, so the byte
                        ' comparison runs only when the lengths agree.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' This loop stops at the first byte pair that differs or when s1 runs
                            ' out. A position at the end of s1 is counted as a match, and the
                            ' table type is returned without adding dsSchema again.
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
            ' This point is reached when the namespace is absent or no stored schema matched, so
            ' dsSchema is added exactly once.
            xs.Add(dsSchema)
            ' Both exit paths return the same type object; they differ only in whether xs gained
            ' dsSchema.
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class A_MagazziniDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Warehouses, keyed by a required, unique idMagazzino.
        ''' </summary>
        Private columnidMagazzino As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Set by InitClass and reassigned by InitVars after Clone; CodiceMagazzinoColumn returns
        ''' it.
        ''' </summary>
        Private columnCodiceMagazzino As Global.System.Data.DataColumn
        
        Private columnDescrizioneMagazzino As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Builds an empty A_Magazzini table. InitClass runs inside the BeginInit/EndInit pair and
        ''' defines the three columns, the primary key and the length limits as one step.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "A_Magazzini"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings exactly as the A_Famiglie copy constructor does. It does not
        ''' call InitClass, so it defines no columns, no primary key and no length limits.
        ''' </summary>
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
        
        ''' <summary>
        ''' idMagazzino is the primary-key column. It cannot be DBNull, and each value may appear in
        ''' at most one row of the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idMagazzinoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidMagazzino
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodiceMagazzinoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodiceMagazzino
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneMagazzinoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizioneMagazzino
            End Get
        End Property
        
        ''' <summary>
        ''' Includes rows marked Deleted that have not yet been accepted, as Rows.Count does.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexes into Rows and casts the result to A_MagazziniRow. An out-of-range index throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As A_MagazziniRow
            Get
                Return CType(Me.Rows(index),A_MagazziniRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Each Event declaration also creates a hidden field named with an Event suffix, such as
        ''' A_MagazziniRowChangingEvent. The On... overrides test that field for Nothing to see
        ''' whether any handler is attached.
        ''' </summary>
        Public Event A_MagazziniRowChanging As A_MagazziniRowChangeEventHandler
        
        Public Event A_MagazziniRowChanged As A_MagazziniRowChangeEventHandler
        
        Public Event A_MagazziniRowDeleting As A_MagazziniRowChangeEventHandler
        
        Public Event A_MagazziniRowDeleted As A_MagazziniRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row made by NewA_MagazziniRow. Its idMagazzino must be set and not already in
        ''' use, because of the key rules defined in InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddA_MagazziniRow(ByVal row As A_MagazziniRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and adds a row from three values. For example, calling it with id 5 and then with
        ''' id 5 again makes the second call throw at Rows.Add, which leaves the table with a single
        ''' row whose id is 5.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddA_MagazziniRow(ByVal idMagazzino As Integer, ByVal CodiceMagazzino As String, ByVal DescrizioneMagazzino As String) As A_MagazziniRow
            Dim rowA_MagazziniRow As A_MagazziniRow = CType(Me.NewRow,A_MagazziniRow)
            ' The value order must match InitClass: idMagazzino, CodiceMagazzino,
            ' DescrizioneMagazzino.
            Dim columnValuesArray() As Object = New Object() {idMagazzino, CodiceMagazzino, DescrizioneMagazzino}
            rowA_MagazziniRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowA_MagazziniRow)
            Return rowA_MagazziniRow
        End Function
        
        ''' <summary>
        ''' Searches through the primary-key index, so the key array holds exactly one value,
        ''' idMagazzino. Rows.Find throws MissingPrimaryKeyException when the table has no primary
        ''' key.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByidMagazzino(ByVal idMagazzino As Integer) As A_MagazziniRow
            ' This returns Nothing when no row has this id; callers must check for it before using
            ' the row.
            Return CType(Me.Rows.Find(New Object() {idMagazzino}),A_MagazziniRow)
        End Function
        
        ''' <summary>
        ''' Enumerates the rows as plain objects. Each item can be cast to A_MagazziniRow, because
        ''' NewRowFromBuilder creates only that row type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Copies the schema, including the key constraint, but no rows. InitVars then points the
        ''' column fields at the clone's own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As A_MagazziniDataTable = CType(MyBase.Clone,A_MagazziniDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets the base Clone create an A_MagazziniDataTable, so the cast in Clone succeeds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New A_MagazziniDataTable
        End Function
        
        ''' <summary>
        ''' Maps the three fields by column name. A missing name leaves the matching field as
        ''' Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidMagazzino = MyBase.Columns("idMagazzino")
            Me.columnCodiceMagazzino = MyBase.Columns("CodiceMagazzino")
            Me.columnDescrizioneMagazzino = MyBase.Columns("DescrizioneMagazzino")
        End Sub
        
        ''' <summary>
        ''' Defines an Integer key column followed by two string columns. This is the order in which
        ''' AddA_MagazziniRow fills ItemArray.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidMagazzino = New Global.System.Data.DataColumn("idMagazzino", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidMagazzino)
            Me.columnCodiceMagazzino = New Global.System.Data.DataColumn("CodiceMagazzino", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodiceMagazzino)
            Me.columnDescrizioneMagazzino = New Global.System.Data.DataColumn("DescrizioneMagazzino", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizioneMagazzino)
            ' The final True makes idMagazzino the primary key. FindByidMagazzino depends on this,
            ' because Rows.Find needs a primary key. A second row with the same id makes Rows.Add
            ' throw ConstraintException, and that row is not added.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnidMagazzino}, true))
            ' A row with no idMagazzino is rejected, so every row can be found by its id.
            Me.columnidMagazzino.AllowDBNull = false
            ' Unique agrees with the primary-key constraint that was just added on the same
            ' column.
            Me.columnidMagazzino.Unique = true
            ' CodiceMagazzino holds at most 6 characters and DescrizioneMagazzino at most 40;
            ' longer values are rejected on assignment.
            Me.columnCodiceMagazzino.MaxLength = 6
            Me.columnDescrizioneMagazzino.MaxLength = 40
        End Sub
        
        ''' <summary>
        ''' Returns a detached row with this table's columns. idMagazzino must be given a value
        ''' before the row is added, because the column rejects DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewA_MagazziniRow() As A_MagazziniRow
            Return CType(Me.NewRow,A_MagazziniRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow calls this for each row, so every row of this table is an
        ''' A_MagazziniRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New A_MagazziniRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type to use when it creates arrays of rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(A_MagazziniRow)
        End Function
        
        ''' <summary>
        ''' Follows the same order as A_FamiglieDataTable: the base RowChanged event fires first,
        ''' then the typed event with the row cast to A_MagazziniRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.A_MagazziniRowChangedEvent) Is Nothing) Then
                RaiseEvent A_MagazziniRowChanged(Me, New A_MagazziniRowChangeEvent(CType(e.Row,A_MagazziniRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Handlers see the proposed change before it is applied. An exception thrown by a handler
        ''' stops the change from taking effect.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.A_MagazziniRowChangingEvent) Is Nothing) Then
                RaiseEvent A_MagazziniRowChanging(Me, New A_MagazziniRowChangeEvent(CType(e.Row,A_MagazziniRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires after the row is marked Deleted. The typed event follows the base one and fires
        ''' only when a handler is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.A_MagazziniRowDeletedEvent) Is Nothing) Then
                RaiseEvent A_MagazziniRowDeleted(Me, New A_MagazziniRowChangeEvent(CType(e.Row,A_MagazziniRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before the row is marked Deleted, while its current values can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.A_MagazziniRowDeletingEvent) Is Nothing) Then
                RaiseEvent A_MagazziniRowDeleting(Me, New A_MagazziniRowChangeEvent(CType(e.Row,A_MagazziniRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row outright rather than marking it Deleted, so no pending deletion is
        ''' recorded. It throws if the row is not in this table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveA_MagazziniRow(ByVal row As A_MagazziniRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Builds the schema type in the same way as the A_Famiglie version; only the fixed
        ''' tableTypeName differs. The same deduplication rules decide whether the DataSet schema is
        ''' added to xs.
        ''' </summary>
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
            ' MaxOccurs keeps its default of 1, so together with a MinOccurs of 1 exactly one
            ' diffgram element is expected.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "A_MagazziniDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' A set that has no schema for this target namespace skips the comparison entirely and
            ' goes straight to xs.Add.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each write keeps the length check meaningful from
                        ' one candidate to the next.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' For example, a 900-byte candidate compared against a 1000-byte dsSchema
                        ' is skipped without reading any bytes. Two 1000-byte streams are read in
                        ' step, one byte pair at a time.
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
    Partial Public Class LogTxDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Sets TableName to LogTx and then runs InitClass inside the BeginInit/EndInit pair, as
        ''' the other two tables do.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "LogTx"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings only, under the same rules as the other copy constructors.
        ''' No columns are created here.
        ''' </summary>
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
        
        ''' <summary>
        ''' Returns the stored column field; no lookup by name happens on each call.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idLogTxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidLogTx
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idUtenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidUtente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RecordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecord
            End Get
        End Property
        
        ''' <summary>
        ''' Because this property is named DataColumn, this class always writes the type as
        ''' Global.System.Data.DataColumn, so the name resolves to the type rather than to this
        ''' property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnData
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every row in Rows, including rows marked Deleted that have not yet been accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the given index to LogTxRow. An index outside 0 to Count - 1 throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As LogTxRow
            Get
                Return CType(Me.Rows(index),LogTxRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Declaring this event also creates the hidden field LogTxRowChangingEvent. It stays
        ''' Nothing until a handler is attached.
        ''' </summary>
        Public Event LogTxRowChanging As LogTxRowChangeEventHandler
        
    End Class
    
End Class
