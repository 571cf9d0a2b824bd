' Provides a typed DataSet with a fixed set of 24 typed tables. Each table is cached in a private
' field and exposed through a read-only property. InitClass creates the tables and registers them
' in the base Tables collection when the object is built. InitVars later rebinds the cached fields
' by looking up each table name again; this happens after cloning, after XML reading and whenever
' a table or relation is removed. XML serialization goes through ReadXmlSerializable,
' GetSchemaSerializable and the shared GetTypedDataSetSchema, so the schema can be published to a
' schema set and a payload can be read with or without an inline schema.
Option Strict Off
Option Explicit On

<Global.System.Xml.Serialization.XmlRootAttribute("MovPalmDataSet"), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")> _
Partial Public Class MovPalmDataSet
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Each table field below is a cached shortcut into MyBase.Tables. It is only accurate after
    ''' InitClass or InitVars has run, so any code that swaps tables in the base collection must be
    ''' followed by InitVars or the fields will point at detached tables.
    ''' </summary>
    Private tableA_Famiglie As A_FamiglieDataTable
    
    Private tableA_Magazzini As A_MagazziniDataTable
    
    Private tableLogTx As LogTxDataTable
    
    Private tableTipoMovimento As TipoMovimentoDataTable
    
    Private tableTipoOperazione As TipoOperazioneDataTable
    
    Private tableTipoBarcode As TipoBarcodeDataTable
    
    Private tableConnessioneAssenteBradaren As ConnessioneAssenteBradarenDataTable
    
    Private tableA_Articoli As A_ArticoliDataTable
    
    Private tableA_Colori As A_ColoriDataTable
    
    Private tableTab_Appoggio As Tab_AppoggioDataTable
    
    Private tableA_Causali As A_CausaliDataTable
    
    Private tableTipoOperazioneBarcode As TipoOperazioneBarcodeDataTable
    
    Private tableUtenti As UtentiDataTable
    
    Private tableGestioneCampi As GestioneCampiDataTable
    
    Private tableOperazioni_Abilitate As Operazioni_AbilitateDataTable
    
    Private tableMovimenti_Abilitati As Movimenti_AbilitatiDataTable
    
    Private tableSiglaMandato As SiglaMandatoDataTable
    
    Private tableA_Telai As A_TelaiDataTable
    
    Private tableInvioRientro As InvioRientroDataTable
    
    Private tableSistema As SistemaDataTable
    
    Private tableA_TagliePosizionali As A_TagliePosizionaliDataTable
    
    Private tableA_ArticoliPosizionali As A_ArticoliPosizionaliDataTable
    
    Private tableA_Barcode As A_BarcodeDataTable
    
    Private tableA_Velocizza As A_VelocizzaDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema, which is the same value InitClass assigns. The property override
    ''' below reads and writes only this field, so Clone has to copy it to the new instance by hand.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the table setup as one initialization of the DataSet, with
        ' InitClass running between them.
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both the Tables and the Relations collections, so removing a relation
        ' also makes the cached table fields refresh.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub
    
    ''' <summary>
    ''' Every table property below returns its cached field without a lookup. The result is Nothing
    ''' when the last InitVars found no table under that name, for example after reading XML that
    ''' lacked the table, or after the table was removed from Tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_Famiglie() As A_FamiglieDataTable
        Get
            Return Me.tableA_Famiglie
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_Magazzini() As A_MagazziniDataTable
        Get
            Return Me.tableA_Magazzini
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property LogTx() As LogTxDataTable
        Get
            Return Me.tableLogTx
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property TipoMovimento() As TipoMovimentoDataTable
        Get
            Return Me.tableTipoMovimento
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property TipoOperazione() As TipoOperazioneDataTable
        Get
            Return Me.tableTipoOperazione
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property TipoBarcode() As TipoBarcodeDataTable
        Get
            Return Me.tableTipoBarcode
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property ConnessioneAssenteBradaren() As ConnessioneAssenteBradarenDataTable
        Get
            Return Me.tableConnessioneAssenteBradaren
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_Articoli() As A_ArticoliDataTable
        Get
            Return Me.tableA_Articoli
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_Colori() As A_ColoriDataTable
        Get
            Return Me.tableA_Colori
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property Tab_Appoggio() As Tab_AppoggioDataTable
        Get
            Return Me.tableTab_Appoggio
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_Causali() As A_CausaliDataTable
        Get
            Return Me.tableA_Causali
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property TipoOperazioneBarcode() As TipoOperazioneBarcodeDataTable
        Get
            Return Me.tableTipoOperazioneBarcode
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property Utenti() As UtentiDataTable
        Get
            Return Me.tableUtenti
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property GestioneCampi() As GestioneCampiDataTable
        Get
            Return Me.tableGestioneCampi
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property Operazioni_Abilitate() As Operazioni_AbilitateDataTable
        Get
            Return Me.tableOperazioni_Abilitate
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property Movimenti_Abilitati() As Movimenti_AbilitatiDataTable
        Get
            Return Me.tableMovimenti_Abilitati
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property SiglaMandato() As SiglaMandatoDataTable
        Get
            Return Me.tableSiglaMandato
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_Telai() As A_TelaiDataTable
        Get
            Return Me.tableA_Telai
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property InvioRientro() As InvioRientroDataTable
        Get
            Return Me.tableInvioRientro
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property Sistema() As SistemaDataTable
        Get
            Return Me.tableSistema
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_TagliePosizionali() As A_TagliePosizionaliDataTable
        Get
            Return Me.tableA_TagliePosizionali
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_ArticoliPosizionali() As A_ArticoliPosizionaliDataTable
        Get
            Return Me.tableA_ArticoliPosizionali
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_Barcode() As A_BarcodeDataTable
        Get
            Return Me.tableA_Barcode
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public ReadOnly Property A_Velocizza() As A_VelocizzaDataTable
        Get
            Return Me.tableA_Velocizza
        End Get
    End Property
    
    ''' <summary>
    ''' Stores the mode in a private field instead of deferring to the base class. No validation is
    ''' done, so any enumeration value is kept as given.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base member but returns the very same collection, so adding or removing tables
    ''' here still raises the events that SchemaChanged watches.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Like Tables, this returns the base collection itself; removals from it also trigger
    ''' SchemaChanged through the shared handler.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Repeats the constructor's setup of name, namespace and tables, but does not attach the
    ''' SchemaChanged handlers, so an instance set up only through this path does not refresh its
    ''' fields when tables are removed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub
    
    ''' <summary>
    ''' The base Clone copies the schema into a new instance of this type. InitVars then binds the
    ''' clone's fields to the tables in the clone's own collection, and the serialization mode is
    ''' copied because it lives in this class's private field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As MovPalmDataSet = CType(MyBase.Clone, MovPalmDataSet)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False stops design-time serialization from writing the Tables collection out,
    ''' because InitClass rebuilds its contents on every construction.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function
    
    ''' <summary>
    ''' Relations are likewise left out of design-time serialization.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
    
    ''' <summary>
    ''' Chooses between two read paths based on what DetermineSchemaSerializationMode finds in the
    ''' reader. The IncludeSchema path rebuilds the tables from the payload, while the other path
    ''' fills the tables that already exist.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the existing tables and relations. Those removals fire SchemaChanged,
            ' so the cached fields are refreshed against the emptied collection before anything is
            ' read.
            Me.Reset()
            ' The whole payload, schema and rows, is first loaded into a plain DataSet so that
            ' each known table can be picked out by name.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            ' Each known name that appears in the payload is wrapped in its typed table class,
            ' built from the plain table, and added. A name missing from the payload is skipped;
            ' for instance, a payload with only A_Articoli and Utenti yields two typed tables, and
            ' the other 22 properties return Nothing after InitVars.
            If (Not (ds.Tables("A_Famiglie")) Is Nothing) Then
                MyBase.Tables.Add(New A_FamiglieDataTable(ds.Tables("A_Famiglie")))
            End If
            If (Not (ds.Tables("A_Magazzini")) Is Nothing) Then
                MyBase.Tables.Add(New A_MagazziniDataTable(ds.Tables("A_Magazzini")))
            End If
            If (Not (ds.Tables("LogTx")) Is Nothing) Then
                MyBase.Tables.Add(New LogTxDataTable(ds.Tables("LogTx")))
            End If
            If (Not (ds.Tables("TipoMovimento")) Is Nothing) Then
                MyBase.Tables.Add(New TipoMovimentoDataTable(ds.Tables("TipoMovimento")))
            End If
            If (Not (ds.Tables("TipoOperazione")) Is Nothing) Then
                MyBase.Tables.Add(New TipoOperazioneDataTable(ds.Tables("TipoOperazione")))
            End If
            If (Not (ds.Tables("TipoBarcode")) Is Nothing) Then
                MyBase.Tables.Add(New TipoBarcodeDataTable(ds.Tables("TipoBarcode")))
            End If
            If (Not (ds.Tables("ConnessioneAssenteBradaren")) Is Nothing) Then
                MyBase.Tables.Add(New ConnessioneAssenteBradarenDataTable(ds.Tables("ConnessioneAssenteBradaren")))
            End If
            If (Not (ds.Tables("A_Articoli")) Is Nothing) Then
                MyBase.Tables.Add(New A_ArticoliDataTable(ds.Tables("A_Articoli")))
            End If
            If (Not (ds.Tables("A_Colori")) Is Nothing) Then
                MyBase.Tables.Add(New A_ColoriDataTable(ds.Tables("A_Colori")))
            End If
            If (Not (ds.Tables("Tab_Appoggio")) Is Nothing) Then
                MyBase.Tables.Add(New Tab_AppoggioDataTable(ds.Tables("Tab_Appoggio")))
            End If
            If (Not (ds.Tables("A_Causali")) Is Nothing) Then
                MyBase.Tables.Add(New A_CausaliDataTable(ds.Tables("A_Causali")))
            End If
            If (Not (ds.Tables("TipoOperazioneBarcode")) Is Nothing) Then
                MyBase.Tables.Add(New TipoOperazioneBarcodeDataTable(ds.Tables("TipoOperazioneBarcode")))
            End If
            If (Not (ds.Tables("Utenti")) Is Nothing) Then
                MyBase.Tables.Add(New UtentiDataTable(ds.Tables("Utenti")))
            End If
            If (Not (ds.Tables("GestioneCampi")) Is Nothing) Then
                MyBase.Tables.Add(New GestioneCampiDataTable(ds.Tables("GestioneCampi")))
            End If
            If (Not (ds.Tables("Operazioni_Abilitate")) Is Nothing) Then
                MyBase.Tables.Add(New Operazioni_AbilitateDataTable(ds.Tables("Operazioni_Abilitate")))
            End If
            If (Not (ds.Tables("Movimenti_Abilitati")) Is Nothing) Then
                MyBase.Tables.Add(New Movimenti_AbilitatiDataTable(ds.Tables("Movimenti_Abilitati")))
            End If
            If (Not (ds.Tables("SiglaMandato")) Is Nothing) Then
                MyBase.Tables.Add(New SiglaMandatoDataTable(ds.Tables("SiglaMandato")))
            End If
            If (Not (ds.Tables("A_Telai")) Is Nothing) Then
                MyBase.Tables.Add(New A_TelaiDataTable(ds.Tables("A_Telai")))
            End If
            If (Not (ds.Tables("InvioRientro")) Is Nothing) Then
                MyBase.Tables.Add(New InvioRientroDataTable(ds.Tables("InvioRientro")))
            End If
            If (Not (ds.Tables("Sistema")) Is Nothing) Then
                MyBase.Tables.Add(New SistemaDataTable(ds.Tables("Sistema")))
            End If
            If (Not (ds.Tables("A_TagliePosizionali")) Is Nothing) Then
                MyBase.Tables.Add(New A_TagliePosizionaliDataTable(ds.Tables("A_TagliePosizionali")))
            End If
            If (Not (ds.Tables("A_ArticoliPosizionali")) Is Nothing) Then
                MyBase.Tables.Add(New A_ArticoliPosizionaliDataTable(ds.Tables("A_ArticoliPosizionali")))
            End If
            If (Not (ds.Tables("A_Barcode")) Is Nothing) Then
                MyBase.Tables.Add(New A_BarcodeDataTable(ds.Tables("A_Barcode")))
            End If
            If (Not (ds.Tables("A_Velocizza")) Is Nothing) Then
                MyBase.Tables.Add(New A_VelocizzaDataTable(ds.Tables("A_Velocizza")))
            End If
            ' The payload's dataset-level settings (name, prefix, namespace, locale, case
            ' sensitivity, constraint enforcement) replace the local ones before the rows are
            ' merged.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge brings in the rows, with preserveChanges False. MissingSchemaAction.Add lets
            ' tables or columns in the payload that none of the typed classes above matched be
            ' added as plain schema instead of dropped.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            ' The typed tables were added directly to MyBase.Tables, so the fields must be rebound
            ' here or the properties would keep returning Nothing from the Reset.
            Me.InitVars()
        Else
            ' Without an inline schema the existing typed tables are kept and filled in place.
            ' InitVars is still run so the column caches inside each table are refreshed.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub
    
    ''' <summary>
    ''' Produces this instance's schema as an XmlSchema object by writing it as XML into memory and
    ''' parsing it back.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required; without it the reader would start at the end of the stream and
        ' find no schema to parse.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Shorthand that also refreshes each table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub
    
    ''' <summary>
    ''' Rebinds all 24 table fields by name in one fixed pass. With initTable False only the table
    ''' references are updated and each table's column caches are left as they were.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' A missing name gives Nothing, which the cast passes through. A table that exists under
        ' this name but is not an A_FamiglieDataTable, such as a plain DataTable added by hand,
        ' makes the cast throw an InvalidCastException; the same holds for every lookup below.
        Me.tableA_Famiglie = CType(MyBase.Tables("A_Famiglie"), A_FamiglieDataTable)
        ' The Nothing check is needed because a payload read through ReadXmlSerializable, or a
        ' removal, can leave any of these names absent.
        If initTable AndAlso (Not (Me.tableA_Famiglie) Is Nothing) Then
            Me.tableA_Famiglie.InitVars()
        End If
        Me.tableA_Magazzini = CType(MyBase.Tables("A_Magazzini"), A_MagazziniDataTable)
        If initTable AndAlso (Not (Me.tableA_Magazzini) Is Nothing) Then
            Me.tableA_Magazzini.InitVars()
        End If
        Me.tableLogTx = CType(MyBase.Tables("LogTx"), LogTxDataTable)
        If initTable AndAlso (Not (Me.tableLogTx) Is Nothing) Then
            Me.tableLogTx.InitVars()
        End If
        Me.tableTipoMovimento = CType(MyBase.Tables("TipoMovimento"), TipoMovimentoDataTable)
        If initTable AndAlso (Not (Me.tableTipoMovimento) Is Nothing) Then
            Me.tableTipoMovimento.InitVars()
        End If
        Me.tableTipoOperazione = CType(MyBase.Tables("TipoOperazione"), TipoOperazioneDataTable)
        If initTable AndAlso (Not (Me.tableTipoOperazione) Is Nothing) Then
            Me.tableTipoOperazione.InitVars()
        End If
        Me.tableTipoBarcode = CType(MyBase.Tables("TipoBarcode"), TipoBarcodeDataTable)
        If initTable AndAlso (Not (Me.tableTipoBarcode) Is Nothing) Then
            Me.tableTipoBarcode.InitVars()
        End If
        Me.tableConnessioneAssenteBradaren = CType(MyBase.Tables("ConnessioneAssenteBradaren"), ConnessioneAssenteBradarenDataTable)
        If initTable AndAlso (Not (Me.tableConnessioneAssenteBradaren) Is Nothing) Then
            Me.tableConnessioneAssenteBradaren.InitVars()
        End If
        Me.tableA_Articoli = CType(MyBase.Tables("A_Articoli"), A_ArticoliDataTable)
        If initTable AndAlso (Not (Me.tableA_Articoli) Is Nothing) Then
            Me.tableA_Articoli.InitVars()
        End If
        Me.tableA_Colori = CType(MyBase.Tables("A_Colori"), A_ColoriDataTable)
        If initTable AndAlso (Not (Me.tableA_Colori) Is Nothing) Then
            Me.tableA_Colori.InitVars()
        End If
        Me.tableTab_Appoggio = CType(MyBase.Tables("Tab_Appoggio"), Tab_AppoggioDataTable)
        If initTable AndAlso (Not (Me.tableTab_Appoggio) Is Nothing) Then
            Me.tableTab_Appoggio.InitVars()
        End If
        Me.tableA_Causali = CType(MyBase.Tables("A_Causali"), A_CausaliDataTable)
        If initTable AndAlso (Not (Me.tableA_Causali) Is Nothing) Then
            Me.tableA_Causali.InitVars()
        End If
        Me.tableTipoOperazioneBarcode = CType(MyBase.Tables("TipoOperazioneBarcode"), TipoOperazioneBarcodeDataTable)
        If initTable AndAlso (Not (Me.tableTipoOperazioneBarcode) Is Nothing) Then
            Me.tableTipoOperazioneBarcode.InitVars()
        End If
        Me.tableUtenti = CType(MyBase.Tables("Utenti"), UtentiDataTable)
        If initTable AndAlso (Not (Me.tableUtenti) Is Nothing) Then
            Me.tableUtenti.InitVars()
        End If
        Me.tableGestioneCampi = CType(MyBase.Tables("GestioneCampi"), GestioneCampiDataTable)
        If initTable AndAlso (Not (Me.tableGestioneCampi) Is Nothing) Then
            Me.tableGestioneCampi.InitVars()
        End If
        Me.tableOperazioni_Abilitate = CType(MyBase.Tables("Operazioni_Abilitate"), Operazioni_AbilitateDataTable)
        If initTable AndAlso (Not (Me.tableOperazioni_Abilitate) Is Nothing) Then
            Me.tableOperazioni_Abilitate.InitVars()
        End If
        Me.tableMovimenti_Abilitati = CType(MyBase.Tables("Movimenti_Abilitati"), Movimenti_AbilitatiDataTable)
        If initTable AndAlso (Not (Me.tableMovimenti_Abilitati) Is Nothing) Then
            Me.tableMovimenti_Abilitati.InitVars()
        End If
        Me.tableSiglaMandato = CType(MyBase.Tables("SiglaMandato"), SiglaMandatoDataTable)
        If initTable AndAlso (Not (Me.tableSiglaMandato) Is Nothing) Then
            Me.tableSiglaMandato.InitVars()
        End If
        Me.tableA_Telai = CType(MyBase.Tables("A_Telai"), A_TelaiDataTable)
        If initTable AndAlso (Not (Me.tableA_Telai) Is Nothing) Then
            Me.tableA_Telai.InitVars()
        End If
        Me.tableInvioRientro = CType(MyBase.Tables("InvioRientro"), InvioRientroDataTable)
        If initTable AndAlso (Not (Me.tableInvioRientro) Is Nothing) Then
            Me.tableInvioRientro.InitVars()
        End If
        Me.tableSistema = CType(MyBase.Tables("Sistema"), SistemaDataTable)
        If initTable AndAlso (Not (Me.tableSistema) Is Nothing) Then
            Me.tableSistema.InitVars()
        End If
        Me.tableA_TagliePosizionali = CType(MyBase.Tables("A_TagliePosizionali"), A_TagliePosizionaliDataTable)
        If initTable AndAlso (Not (Me.tableA_TagliePosizionali) Is Nothing) Then
            Me.tableA_TagliePosizionali.InitVars()
        End If
        Me.tableA_ArticoliPosizionali = CType(MyBase.Tables("A_ArticoliPosizionali"), A_ArticoliPosizionaliDataTable)
        If initTable AndAlso (Not (Me.tableA_ArticoliPosizionali) Is Nothing) Then
            Me.tableA_ArticoliPosizionali.InitVars()
        End If
        Me.tableA_Barcode = CType(MyBase.Tables("A_Barcode"), A_BarcodeDataTable)
        If initTable AndAlso (Not (Me.tableA_Barcode) Is Nothing) Then
            Me.tableA_Barcode.InitVars()
        End If
        Me.tableA_Velocizza = CType(MyBase.Tables("A_Velocizza"), A_VelocizzaDataTable)
        If initTable AndAlso (Not (Me.tableA_Velocizza) Is Nothing) Then
            Me.tableA_Velocizza.InitVars()
        End If
    End Sub
    
    ''' <summary>
    ''' Sets up a fresh schema. The table order here fixes the index order in Tables. The base
    ''' collection rejects a second table with a name it already holds, so this expects none of
    ''' these tables to be present yet.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        ' The dataset name and namespace set here are also what GetTypedDataSetSchema advertises,
        ' since it builds a new instance to read them.
        Me.DataSetName = "MovPalmDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/MovPalmDataSet.xsd"
        Me.EnforceConstraints = True
        ' Assigned through the overridable property, which writes the private field.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Each table is first stored in its field and then added to the base collection, so the
        ' field and the collection entry are the same object without an InitVars pass.
        Me.tableA_Famiglie = New A_FamiglieDataTable()
        MyBase.Tables.Add(Me.tableA_Famiglie)
        Me.tableA_Magazzini = New A_MagazziniDataTable()
        MyBase.Tables.Add(Me.tableA_Magazzini)
        Me.tableLogTx = New LogTxDataTable()
        MyBase.Tables.Add(Me.tableLogTx)
        Me.tableTipoMovimento = New TipoMovimentoDataTable()
        MyBase.Tables.Add(Me.tableTipoMovimento)
        Me.tableTipoOperazione = New TipoOperazioneDataTable()
        MyBase.Tables.Add(Me.tableTipoOperazione)
        Me.tableTipoBarcode = New TipoBarcodeDataTable()
        MyBase.Tables.Add(Me.tableTipoBarcode)
        Me.tableConnessioneAssenteBradaren = New ConnessioneAssenteBradarenDataTable()
        MyBase.Tables.Add(Me.tableConnessioneAssenteBradaren)
        Me.tableA_Articoli = New A_ArticoliDataTable()
        MyBase.Tables.Add(Me.tableA_Articoli)
        Me.tableA_Colori = New A_ColoriDataTable()
        MyBase.Tables.Add(Me.tableA_Colori)
        Me.tableTab_Appoggio = New Tab_AppoggioDataTable()
        MyBase.Tables.Add(Me.tableTab_Appoggio)
        Me.tableA_Causali = New A_CausaliDataTable()
        MyBase.Tables.Add(Me.tableA_Causali)
        Me.tableTipoOperazioneBarcode = New TipoOperazioneBarcodeDataTable()
        MyBase.Tables.Add(Me.tableTipoOperazioneBarcode)
        Me.tableUtenti = New UtentiDataTable()
        MyBase.Tables.Add(Me.tableUtenti)
        Me.tableGestioneCampi = New GestioneCampiDataTable()
        MyBase.Tables.Add(Me.tableGestioneCampi)
        Me.tableOperazioni_Abilitate = New Operazioni_AbilitateDataTable()
        MyBase.Tables.Add(Me.tableOperazioni_Abilitate)
        Me.tableMovimenti_Abilitati = New Movimenti_AbilitatiDataTable()
        MyBase.Tables.Add(Me.tableMovimenti_Abilitati)
        Me.tableSiglaMandato = New SiglaMandatoDataTable()
        MyBase.Tables.Add(Me.tableSiglaMandato)
        Me.tableA_Telai = New A_TelaiDataTable()
        MyBase.Tables.Add(Me.tableA_Telai)
        Me.tableInvioRientro = New InvioRientroDataTable()
        MyBase.Tables.Add(Me.tableInvioRientro)
        Me.tableSistema = New SistemaDataTable()
        MyBase.Tables.Add(Me.tableSistema)
        Me.tableA_TagliePosizionali = New A_TagliePosizionaliDataTable()
        MyBase.Tables.Add(Me.tableA_TagliePosizionali)
        Me.tableA_ArticoliPosizionali = New A_ArticoliPosizionaliDataTable()
        MyBase.Tables.Add(Me.tableA_ArticoliPosizionali)
        Me.tableA_Barcode = New A_BarcodeDataTable()
        MyBase.Tables.Add(Me.tableA_Barcode)
        Me.tableA_Velocizza = New A_VelocizzaDataTable()
        MyBase.Tables.Add(Me.tableA_Velocizza)
    End Sub
    
    ''' <summary>
    ''' Each ShouldSerialize method below follows the component-model naming convention for its
    ''' table property. Returning False keeps design-time code serialization from writing that
    ''' property out, and being private does not stop the convention from finding it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_Famiglie() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_Magazzini() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeLogTx() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTipoMovimento() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTipoOperazione() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTipoBarcode() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeConnessioneAssenteBradaren() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_Articoli() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_Colori() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTab_Appoggio() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_Causali() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTipoOperazioneBarcode() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeUtenti() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeGestioneCampi() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeOperazioni_Abilitate() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeMovimenti_Abilitati() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSiglaMandato() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_Telai() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeInvioRientro() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeSistema() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_TagliePosizionali() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_ArticoliPosizionali() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_Barcode() As Boolean
        Return False
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeA_Velocizza() As Boolean
        Return False
    End Function
    
    ''' <summary>
    ''' Reacts only to removals. Additions made by InitClass assign the fields directly, and
    ''' ReadXmlSerializable calls InitVars itself. For example, Tables.Remove on the Utenti table
    ''' runs InitVars, which sets tableUtenti to Nothing so that the Utenti property stops returning
    ''' the detached table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub
    
    ''' <summary>
    ''' Serves as the schema provider named in the class attribute. It returns a complex type whose
    ''' only content is an xs:any sequence limited to this dataset's namespace, and it makes sure
    ''' the dataset's full schema is present in the supplied set.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim any As Global.System.Xml.Schema.XmlSchemaAny
        ' A throwaway instance provides the namespace and the schema, so the result does not
        ' depend on any caller's instance.
        Dim ds As MovPalmDataSet = New MovPalmDataSet()
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        sequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        any = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        dsSchema = ds.GetSchemaSerializable()
        ' A schema is added only when the set does not already hold an equivalent one under the
        ' same target namespace; otherwise repeated calls would register the same schema more than
        ' once.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' The local schema is serialized once into s1; each candidate already in the set
                ' is serialized into s2, which is truncated first so earlier bytes do not linger.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator()
                Do While schemas.MoveNext()
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Candidates of a different serialized length are skipped without a byte
                    ' comparison.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        ' The empty loop advances both streams together and stops at the first
                        ' unequal pair or when s1 is used up. The schema counts as already present
                        ' when the scan has reached the end of s1.
                        Do While ((s1.Position <> s1.Length) AndAlso (s1.ReadByte() = s2.ReadByte()))
                        Loop
                        If (s1.Position = s1.Length) Then
                            ' Returning from inside Try still runs the Finally block, so both
                            ' streams are closed on this path too.
                            Return type
                        End If
                    End If
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace is not yet registered or no candidate matched; in both cases
        ' the same complex type is returned.
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class A_FamiglieDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column references held for typed access to the table's fields. The dataset's
        ''' InitVars(True) calls this table's InitVars, which is where these are refreshed after a
        ''' read or clone.
        ''' </summary>
        Private columnFamiglia As Global.System.Data.DataColumn
        
        Private columnDescrizione As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Subscribers attach with a handler of the A_FamiglieRowChangeEventHandler type, the same
        ''' delegate shared by all four events declared here.
        ''' </summary>
        Public Event A_FamiglieRowChanging As A_FamiglieRowChangeEventHandler
        
        Public Event A_FamiglieRowChanged As A_FamiglieRowChangeEventHandler
        
        Public Event A_FamiglieRowDeleting As A_FamiglieRowChangeEventHandler
        
        Public Event A_FamiglieRowDeleted As A_FamiglieRowChangeEventHandler
        
    End Class
    
End Class
