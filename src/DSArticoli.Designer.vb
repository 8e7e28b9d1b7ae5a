Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DSArticoli"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DSArticoli
    Inherits Global.System.Data.DataSet
    
    Private tableArticolo As ArticoloDataTable
    
    Private tableSpezzato As SpezzatoDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Articolo")) Is Nothing) Then
                MyBase.Tables.Add(New ArticoloDataTable(ds.Tables("Articolo")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Articolo() As ArticoloDataTable
        Get
            Return Me.tableArticolo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Spezzato() As SpezzatoDataTable
        Get
            Return Me.tableSpezzato
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DSArticoli = CType(MyBase.Clone,DSArticoli)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Articolo")) Is Nothing) Then
                MyBase.Tables.Add(New ArticoloDataTable(ds.Tables("Articolo")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableArticolo = CType(MyBase.Tables("Articolo"),ArticoloDataTable)
        Me.tableSpezzato = CType(MyBase.Tables("Spezzato"),SpezzatoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableArticolo) Is Nothing) Then
                Me.tableArticolo.InitVars
            End If
            If (Not (Me.tableSpezzato) Is Nothing) Then
                Me.tableSpezzato.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DSArticoli"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSArticoli.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableArticolo = New ArticoloDataTable()
        MyBase.Tables.Add(Me.tableArticolo)
        Me.tableSpezzato = New SpezzatoDataTable()
        MyBase.Tables.Add(Me.tableSpezzato)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeArticolo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DSArticoli = New DSArticoli()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    Public Delegate Sub ArticoloRowChangeEventHandler(ByVal sender As Object, ByVal e As ArticoloRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ArticoloDataTable
        Inherits Global.System.Data.TypedTableBase(Of ArticoloRow)
        
        Private columnArticolo As Global.System.Data.DataColumn
        
        Private columnDescrizione As Global.System.Data.DataColumn
        
        Private columnGruppo As Global.System.Data.DataColumn
        
        Private columnFamiglia As Global.System.Data.DataColumn
        
        Private columnContinuativo As Global.System.Data.DataColumn
        
        Private columnFascia As Global.System.Data.DataColumn
        
        Private columnReparto As Global.System.Data.DataColumn
        
        Private columnCosto As Global.System.Data.DataColumn
        
        Private columnPrezzo As Global.System.Data.DataColumn
        
        Private columnPrezzo1 As Global.System.Data.DataColumn
        
        Private columnPrezzo2 As Global.System.Data.DataColumn
        
        Private columnPrezzo3 As Global.System.Data.DataColumn
        
        Private columnPrezzo4 As Global.System.Data.DataColumn
        
        Private columnPrezzo5 As Global.System.Data.DataColumn
        
        Private columnAnno As Global.System.Data.DataColumn
        
        Private columnStagione As Global.System.Data.DataColumn
        
        Private columnMarchio As Global.System.Data.DataColumn
        
        Private columnTaglia As Global.System.Data.DataColumn
        
        Private columnColore As Global.System.Data.DataColumn
        
        Private columnIDArticolo As Global.System.Data.DataColumn
        
        Private columnPrezzoFascia1 As Global.System.Data.DataColumn
        
        Private columnPrezzoFascia2 As Global.System.Data.DataColumn
        
        Private columnPrezzoFascia3 As Global.System.Data.DataColumn
        
        Private columnPrezzoFascia4 As Global.System.Data.DataColumn
        
        Private columnPrezzoFascia5 As Global.System.Data.DataColumn
        
        Private columnPercentuale As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Articolo"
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
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArticoloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArticolo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GruppoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGruppo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FamigliaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFamiglia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ContinuativoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContinuativo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FasciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFascia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RepartoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReparto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCosto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AnnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAnno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StagioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStagione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MarchioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarchio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TagliaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTaglia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColore
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDArticoloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArticolo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoFascia1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzoFascia1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoFascia2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzoFascia2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoFascia3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzoFascia3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoFascia4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzoFascia4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoFascia5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzoFascia5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PercentualeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPercentuale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ArticoloRow
            Get
                Return CType(Me.Rows(index),ArticoloRow)
            End Get
        End Property
        
        Public Event ArticoloRowChanging As ArticoloRowChangeEventHandler
        
        Public Event ArticoloRowChanged As ArticoloRowChangeEventHandler
        
        Public Event ArticoloRowDeleting As ArticoloRowChangeEventHandler
        
        Public Event ArticoloRowDeleted As ArticoloRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddArticoloRow(ByVal row As ArticoloRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddArticoloRow( _
                    ByVal Articolo As String,  _
                    ByVal Descrizione As String,  _
                    ByVal Gruppo As String,  _
                    ByVal Famiglia As String,  _
                    ByVal Continuativo As String,  _
                    ByVal Fascia As String,  _
                    ByVal Reparto As String,  _
                    ByVal Costo As Decimal,  _
                    ByVal Prezzo As Decimal,  _
                    ByVal Prezzo1 As Decimal,  _
                    ByVal Prezzo2 As Decimal,  _
                    ByVal Prezzo3 As Decimal,  _
                    ByVal Prezzo4 As Decimal,  _
                    ByVal Prezzo5 As Decimal,  _
                    ByVal Anno As String,  _
                    ByVal Stagione As String,  _
                    ByVal Marchio As String,  _
                    ByVal Taglia As String,  _
                    ByVal Colore As String,  _
                    ByVal IDArticolo As String,  _
                    ByVal PrezzoFascia1 As Decimal,  _
                    ByVal PrezzoFascia2 As Decimal,  _
                    ByVal PrezzoFascia3 As Decimal,  _
                    ByVal PrezzoFascia4 As Decimal,  _
                    ByVal PrezzoFascia5 As Decimal,  _
                    ByVal Percentuale As Integer) As ArticoloRow
            Dim rowArticoloRow As ArticoloRow = CType(Me.NewRow,ArticoloRow)
            Dim columnValuesArray() As Object = New Object() {Articolo, Descrizione, Gruppo, Famiglia, Continuativo, Fascia, Reparto, Costo, Prezzo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, Anno, Stagione, Marchio, Taglia, Colore, IDArticolo, PrezzoFascia1, PrezzoFascia2, PrezzoFascia3, PrezzoFascia4, PrezzoFascia5, _
                    Percentuale}
            rowArticoloRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowArticoloRow)
            Return rowArticoloRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIDArticolo(ByVal IDArticolo As String) As ArticoloRow
            Return CType(Me.Rows.Find(New Object() {IDArticolo}),ArticoloRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ArticoloDataTable = CType(MyBase.Clone,ArticoloDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ArticoloDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnArticolo = MyBase.Columns("Articolo")
            Me.columnDescrizione = MyBase.Columns("Descrizione")
            Me.columnGruppo = MyBase.Columns("Gruppo")
            Me.columnFamiglia = MyBase.Columns("Famiglia")
            Me.columnContinuativo = MyBase.Columns("Continuativo")
            Me.columnFascia = MyBase.Columns("Fascia")
            Me.columnReparto = MyBase.Columns("Reparto")
            Me.columnCosto = MyBase.Columns("Costo")
            Me.columnPrezzo = MyBase.Columns("Prezzo")
            Me.columnPrezzo1 = MyBase.Columns("Prezzo1")
            Me.columnPrezzo2 = MyBase.Columns("Prezzo2")
            Me.columnPrezzo3 = MyBase.Columns("Prezzo3")
            Me.columnPrezzo4 = MyBase.Columns("Prezzo4")
            Me.columnPrezzo5 = MyBase.Columns("Prezzo5")
            Me.columnAnno = MyBase.Columns("Anno")
            Me.columnStagione = MyBase.Columns("Stagione")
            Me.columnMarchio = MyBase.Columns("Marchio")
            Me.columnTaglia = MyBase.Columns("Taglia")
            Me.columnColore = MyBase.Columns("Colore")
            Me.columnIDArticolo = MyBase.Columns("IDArticolo")
            Me.columnPrezzoFascia1 = MyBase.Columns("PrezzoFascia1")
            Me.columnPrezzoFascia2 = MyBase.Columns("PrezzoFascia2")
            Me.columnPrezzoFascia3 = MyBase.Columns("PrezzoFascia3")
            Me.columnPrezzoFascia4 = MyBase.Columns("PrezzoFascia4")
            Me.columnPrezzoFascia5 = MyBase.Columns("PrezzoFascia5")
            Me.columnPercentuale = MyBase.Columns("Percentuale")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnArticolo = New Global.System.Data.DataColumn("Articolo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArticolo)
            Me.columnDescrizione = New Global.System.Data.DataColumn("Descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizione)
            Me.columnGruppo = New Global.System.Data.DataColumn("Gruppo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGruppo)
            Me.columnFamiglia = New Global.System.Data.DataColumn("Famiglia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFamiglia)
            Me.columnContinuativo = New Global.System.Data.DataColumn("Continuativo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContinuativo)
            Me.columnFascia = New Global.System.Data.DataColumn("Fascia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFascia)
            Me.columnReparto = New Global.System.Data.DataColumn("Reparto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReparto)
            Me.columnCosto = New Global.System.Data.DataColumn("Costo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCosto)
            Me.columnPrezzo = New Global.System.Data.DataColumn("Prezzo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo)
            Me.columnPrezzo1 = New Global.System.Data.DataColumn("Prezzo1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo1)
            Me.columnPrezzo2 = New Global.System.Data.DataColumn("Prezzo2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo2)
            Me.columnPrezzo3 = New Global.System.Data.DataColumn("Prezzo3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo3)
            Me.columnPrezzo4 = New Global.System.Data.DataColumn("Prezzo4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo4)
            Me.columnPrezzo5 = New Global.System.Data.DataColumn("Prezzo5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo5)
            Me.columnAnno = New Global.System.Data.DataColumn("Anno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnno)
            Me.columnStagione = New Global.System.Data.DataColumn("Stagione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStagione)
            Me.columnMarchio = New Global.System.Data.DataColumn("Marchio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarchio)
            Me.columnTaglia = New Global.System.Data.DataColumn("Taglia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaglia)
            Me.columnColore = New Global.System.Data.DataColumn("Colore", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColore)
            Me.columnIDArticolo = New Global.System.Data.DataColumn("IDArticolo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArticolo)
            Me.columnPrezzoFascia1 = New Global.System.Data.DataColumn("PrezzoFascia1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzoFascia1)
            Me.columnPrezzoFascia2 = New Global.System.Data.DataColumn("PrezzoFascia2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzoFascia2)
            Me.columnPrezzoFascia3 = New Global.System.Data.DataColumn("PrezzoFascia3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzoFascia3)
            Me.columnPrezzoFascia4 = New Global.System.Data.DataColumn("PrezzoFascia4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzoFascia4)
            Me.columnPrezzoFascia5 = New Global.System.Data.DataColumn("PrezzoFascia5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzoFascia5)
            Me.columnPercentuale = New Global.System.Data.DataColumn("Percentuale", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentuale)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDArticolo}, true))
            Me.columnArticolo.AllowDBNull = false
            Me.columnArticolo.MaxLength = 50
            Me.columnDescrizione.AllowDBNull = false
            Me.columnDescrizione.MaxLength = 100
            Me.columnGruppo.AllowDBNull = false
            Me.columnGruppo.MaxLength = 10
            Me.columnFamiglia.AllowDBNull = false
            Me.columnFamiglia.MaxLength = 10
            Me.columnContinuativo.MaxLength = 5
            Me.columnFascia.AllowDBNull = false
            Me.columnFascia.MaxLength = 5
            Me.columnReparto.AllowDBNull = false
            Me.columnReparto.MaxLength = 5
            Me.columnCosto.AllowDBNull = false
            Me.columnPrezzo.AllowDBNull = false
            Me.columnPrezzo1.AllowDBNull = false
            Me.columnPrezzo2.AllowDBNull = false
            Me.columnPrezzo3.AllowDBNull = false
            Me.columnPrezzo4.AllowDBNull = false
            Me.columnPrezzo5.AllowDBNull = false
            Me.columnAnno.AllowDBNull = false
            Me.columnAnno.MaxLength = 5
            Me.columnStagione.AllowDBNull = false
            Me.columnStagione.MaxLength = 5
            Me.columnMarchio.AllowDBNull = false
            Me.columnMarchio.MaxLength = 5
            Me.columnTaglia.AllowDBNull = false
            Me.columnTaglia.MaxLength = 5
            Me.columnColore.AllowDBNull = false
            Me.columnColore.MaxLength = 5
            Me.columnIDArticolo.AllowDBNull = false
            Me.columnIDArticolo.Unique = true
            Me.columnIDArticolo.MaxLength = 50
            Me.columnPrezzoFascia1.ReadOnly = true
            Me.columnPrezzoFascia2.ReadOnly = true
            Me.columnPrezzoFascia3.ReadOnly = true
            Me.columnPrezzoFascia4.ReadOnly = true
            Me.columnPrezzoFascia5.ReadOnly = true
            Me.columnPercentuale.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewArticoloRow() As ArticoloRow
            Return CType(Me.NewRow,ArticoloRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ArticoloRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ArticoloRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ArticoloRowChangedEvent) Is Nothing) Then
                RaiseEvent ArticoloRowChanged(Me, New ArticoloRowChangeEvent(CType(e.Row,ArticoloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ArticoloRowChangingEvent) Is Nothing) Then
                RaiseEvent ArticoloRowChanging(Me, New ArticoloRowChangeEvent(CType(e.Row,ArticoloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ArticoloRowDeletedEvent) Is Nothing) Then
                RaiseEvent ArticoloRowDeleted(Me, New ArticoloRowChangeEvent(CType(e.Row,ArticoloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ArticoloRowDeletingEvent) Is Nothing) Then
                RaiseEvent ArticoloRowDeleting(Me, New ArticoloRowChangeEvent(CType(e.Row,ArticoloRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveArticoloRow(ByVal row As ArticoloRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSArticoli = New DSArticoli()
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
            attribute2.FixedValue = "ArticoloDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ArticoloRow
        Inherits Global.System.Data.DataRow
        
        Private tableArticolo As ArticoloDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableArticolo = CType(Me.Table,ArticoloDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Articolo() As String
            Get
                Return CType(Me(Me.tableArticolo.ArticoloColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.ArticoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descrizione() As String
            Get
                Return CType(Me(Me.tableArticolo.DescrizioneColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.DescrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Gruppo() As String
            Get
                Return CType(Me(Me.tableArticolo.GruppoColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.GruppoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Famiglia() As String
            Get
                Return CType(Me(Me.tableArticolo.FamigliaColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.FamigliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Continuativo() As String
            Get
                Try 
                    Return CType(Me(Me.tableArticolo.ContinuativoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Continuativo' nella tabella 'Articolo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableArticolo.ContinuativoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Fascia() As String
            Get
                Return CType(Me(Me.tableArticolo.FasciaColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.FasciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Reparto() As String
            Get
                Return CType(Me(Me.tableArticolo.RepartoColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.RepartoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Costo() As Decimal
            Get
                Return CType(Me(Me.tableArticolo.CostoColumn),Decimal)
            End Get
            Set
                Me(Me.tableArticolo.CostoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo() As Decimal
            Get
                Return CType(Me(Me.tableArticolo.PrezzoColumn),Decimal)
            End Get
            Set
                Me(Me.tableArticolo.PrezzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo1() As Decimal
            Get
                Return CType(Me(Me.tableArticolo.Prezzo1Column),Decimal)
            End Get
            Set
                Me(Me.tableArticolo.Prezzo1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo2() As Decimal
            Get
                Return CType(Me(Me.tableArticolo.Prezzo2Column),Decimal)
            End Get
            Set
                Me(Me.tableArticolo.Prezzo2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo3() As Decimal
            Get
                Return CType(Me(Me.tableArticolo.Prezzo3Column),Decimal)
            End Get
            Set
                Me(Me.tableArticolo.Prezzo3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo4() As Decimal
            Get
                Return CType(Me(Me.tableArticolo.Prezzo4Column),Decimal)
            End Get
            Set
                Me(Me.tableArticolo.Prezzo4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo5() As Decimal
            Get
                Return CType(Me(Me.tableArticolo.Prezzo5Column),Decimal)
            End Get
            Set
                Me(Me.tableArticolo.Prezzo5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Anno() As String
            Get
                Return CType(Me(Me.tableArticolo.AnnoColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.AnnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Stagione() As String
            Get
                Return CType(Me(Me.tableArticolo.StagioneColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.StagioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Marchio() As String
            Get
                Return CType(Me(Me.tableArticolo.MarchioColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.MarchioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Taglia() As String
            Get
                Return CType(Me(Me.tableArticolo.TagliaColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.TagliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Colore() As String
            Get
                Return CType(Me(Me.tableArticolo.ColoreColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.ColoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDArticolo() As String
            Get
                Return CType(Me(Me.tableArticolo.IDArticoloColumn),String)
            End Get
            Set
                Me(Me.tableArticolo.IDArticoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrezzoFascia1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableArticolo.PrezzoFascia1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrezzoFascia1' nella tabella 'Articolo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableArticolo.PrezzoFascia1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrezzoFascia2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableArticolo.PrezzoFascia2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrezzoFascia2' nella tabella 'Articolo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableArticolo.PrezzoFascia2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrezzoFascia3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableArticolo.PrezzoFascia3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrezzoFascia3' nella tabella 'Articolo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableArticolo.PrezzoFascia3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrezzoFascia4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableArticolo.PrezzoFascia4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrezzoFascia4' nella tabella 'Articolo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableArticolo.PrezzoFascia4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrezzoFascia5() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableArticolo.PrezzoFascia5Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PrezzoFascia5' nella tabella 'Articolo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableArticolo.PrezzoFascia5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Percentuale() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableArticolo.PercentualeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Percentuale' nella tabella 'Articolo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableArticolo.PercentualeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsContinuativoNull() As Boolean
            Return Me.IsNull(Me.tableArticolo.ContinuativoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetContinuativoNull()
            Me(Me.tableArticolo.ContinuativoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrezzoFascia1Null() As Boolean
            Return Me.IsNull(Me.tableArticolo.PrezzoFascia1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrezzoFascia1Null()
            Me(Me.tableArticolo.PrezzoFascia1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrezzoFascia2Null() As Boolean
            Return Me.IsNull(Me.tableArticolo.PrezzoFascia2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrezzoFascia2Null()
            Me(Me.tableArticolo.PrezzoFascia2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrezzoFascia3Null() As Boolean
            Return Me.IsNull(Me.tableArticolo.PrezzoFascia3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrezzoFascia3Null()
            Me(Me.tableArticolo.PrezzoFascia3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrezzoFascia4Null() As Boolean
            Return Me.IsNull(Me.tableArticolo.PrezzoFascia4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrezzoFascia4Null()
            Me(Me.tableArticolo.PrezzoFascia4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrezzoFascia5Null() As Boolean
            Return Me.IsNull(Me.tableArticolo.PrezzoFascia5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrezzoFascia5Null()
            Me(Me.tableArticolo.PrezzoFascia5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPercentualeNull() As Boolean
            Return Me.IsNull(Me.tableArticolo.PercentualeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPercentualeNull()
            Me(Me.tableArticolo.PercentualeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ArticoloRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ArticoloRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ArticoloRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ArticoloRow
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SpezzatoDataTable
        Inherits Global.System.Data.TypedTableBase(Of SpezzatoRow)
        
        Private columnIDSpezzato As Global.System.Data.DataColumn
        
        Private columnIDArticolo As Global.System.Data.DataColumn
        
        Private columnDescrizione As Global.System.Data.DataColumn
        
        Private columnCosto As Global.System.Data.DataColumn
        
        Private columnPrezzo As Global.System.Data.DataColumn
        
        Private columnPrezzo1 As Global.System.Data.DataColumn
        
        Private columnPrezzo2 As Global.System.Data.DataColumn
        
        Private columnPrezzo3 As Global.System.Data.DataColumn
        
        Private columnPrezzo4 As Global.System.Data.DataColumn
        
        Private columnPrezzo5 As Global.System.Data.DataColumn
        
        Private columnQuantita As Global.System.Data.DataColumn
        
        Private columnCategoria As Global.System.Data.DataColumn
        
        Private columnUserIns As Global.System.Data.DataColumn
        
        Private columnDataIns As Global.System.Data.DataColumn
        
        Private columnUserMod As Global.System.Data.DataColumn
        
        Private columnDataMod As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Spezzato"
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
        Public ReadOnly Property IDSpezzatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSpezzato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDArticoloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArticolo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCosto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prezzo5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QuantitaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantita
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UserInsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserIns
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataInsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataIns
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UserModColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserMod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataModColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataMod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SpezzatoRow
            Get
                Return CType(Me.Rows(index),SpezzatoRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSpezzatoRow(ByVal row As SpezzatoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIDSpezzato(ByVal IDSpezzato As Integer) As SpezzatoRow
            Return CType(Me.Rows.Find(New Object() {IDSpezzato}),SpezzatoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SpezzatoDataTable = CType(MyBase.Clone,SpezzatoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SpezzatoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDSpezzato = MyBase.Columns("IDSpezzato")
            Me.columnIDArticolo = MyBase.Columns("IDArticolo")
            Me.columnDescrizione = MyBase.Columns("Descrizione")
            Me.columnCosto = MyBase.Columns("Costo")
            Me.columnPrezzo = MyBase.Columns("Prezzo")
            Me.columnPrezzo1 = MyBase.Columns("Prezzo1")
            Me.columnPrezzo2 = MyBase.Columns("Prezzo2")
            Me.columnPrezzo3 = MyBase.Columns("Prezzo3")
            Me.columnPrezzo4 = MyBase.Columns("Prezzo4")
            Me.columnPrezzo5 = MyBase.Columns("Prezzo5")
            Me.columnQuantita = MyBase.Columns("Quantita")
            Me.columnCategoria = MyBase.Columns("Categoria")
            Me.columnUserIns = MyBase.Columns("UserIns")
            Me.columnDataIns = MyBase.Columns("DataIns")
            Me.columnUserMod = MyBase.Columns("UserMod")
            Me.columnDataMod = MyBase.Columns("DataMod")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDSpezzato = New Global.System.Data.DataColumn("IDSpezzato", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSpezzato)
            Me.columnIDArticolo = New Global.System.Data.DataColumn("IDArticolo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArticolo)
            Me.columnDescrizione = New Global.System.Data.DataColumn("Descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizione)
            Me.columnCosto = New Global.System.Data.DataColumn("Costo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCosto)
            Me.columnPrezzo = New Global.System.Data.DataColumn("Prezzo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo)
            Me.columnPrezzo1 = New Global.System.Data.DataColumn("Prezzo1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo1)
            Me.columnPrezzo2 = New Global.System.Data.DataColumn("Prezzo2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo2)
            Me.columnPrezzo3 = New Global.System.Data.DataColumn("Prezzo3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo3)
            Me.columnPrezzo4 = New Global.System.Data.DataColumn("Prezzo4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo4)
            Me.columnPrezzo5 = New Global.System.Data.DataColumn("Prezzo5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo5)
            Me.columnQuantita = New Global.System.Data.DataColumn("Quantita", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantita)
            Me.columnCategoria = New Global.System.Data.DataColumn("Categoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoria)
            Me.columnUserIns = New Global.System.Data.DataColumn("UserIns", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserIns)
            Me.columnDataIns = New Global.System.Data.DataColumn("DataIns", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataIns)
            Me.columnUserMod = New Global.System.Data.DataColumn("UserMod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserMod)
            Me.columnDataMod = New Global.System.Data.DataColumn("DataMod", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMod)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDSpezzato}, true))
            Me.columnIDSpezzato.AllowDBNull = false
            Me.columnIDSpezzato.Unique = true
            Me.columnIDArticolo.AllowDBNull = false
            Me.columnIDArticolo.MaxLength = 50
            Me.columnDescrizione.AllowDBNull = false
            Me.columnDescrizione.MaxLength = 100
            Me.columnCosto.AllowDBNull = false
            Me.columnPrezzo.AllowDBNull = false
            Me.columnPrezzo1.AllowDBNull = false
            Me.columnPrezzo2.AllowDBNull = false
            Me.columnPrezzo3.AllowDBNull = false
            Me.columnPrezzo4.AllowDBNull = false
            Me.columnPrezzo5.AllowDBNull = false
            Me.columnQuantita.AllowDBNull = false
            Me.columnCategoria.AllowDBNull = false
            Me.columnUserIns.AllowDBNull = false
            Me.columnUserIns.MaxLength = 50
            Me.columnDataIns.AllowDBNull = false
            Me.columnUserMod.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSpezzatoRow() As SpezzatoRow
            Return CType(Me.NewRow,SpezzatoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SpezzatoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SpezzatoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSpezzatoRow(ByVal row As SpezzatoRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SpezzatoRow
        Inherits Global.System.Data.DataRow
        
        Private tableSpezzato As SpezzatoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSpezzato = CType(Me.Table,SpezzatoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSpezzato() As Integer
            Get
                Return CType(Me(Me.tableSpezzato.IDSpezzatoColumn),Integer)
            End Get
            Set
                Me(Me.tableSpezzato.IDSpezzatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDArticolo() As String
            Get
                Return CType(Me(Me.tableSpezzato.IDArticoloColumn),String)
            End Get
            Set
                Me(Me.tableSpezzato.IDArticoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descrizione() As String
            Get
                Return CType(Me(Me.tableSpezzato.DescrizioneColumn),String)
            End Get
            Set
                Me(Me.tableSpezzato.DescrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Costo() As Decimal
            Get
                Return CType(Me(Me.tableSpezzato.CostoColumn),Decimal)
            End Get
            Set
                Me(Me.tableSpezzato.CostoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo() As Decimal
            Get
                Return CType(Me(Me.tableSpezzato.PrezzoColumn),Decimal)
            End Get
            Set
                Me(Me.tableSpezzato.PrezzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo1() As Decimal
            Get
                Return CType(Me(Me.tableSpezzato.Prezzo1Column),Decimal)
            End Get
            Set
                Me(Me.tableSpezzato.Prezzo1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo2() As Decimal
            Get
                Return CType(Me(Me.tableSpezzato.Prezzo2Column),Decimal)
            End Get
            Set
                Me(Me.tableSpezzato.Prezzo2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo3() As Decimal
            Get
                Return CType(Me(Me.tableSpezzato.Prezzo3Column),Decimal)
            End Get
            Set
                Me(Me.tableSpezzato.Prezzo3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo4() As Decimal
            Get
                Return CType(Me(Me.tableSpezzato.Prezzo4Column),Decimal)
            End Get
            Set
                Me(Me.tableSpezzato.Prezzo4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo5() As Decimal
            Get
                Return CType(Me(Me.tableSpezzato.Prezzo5Column),Decimal)
            End Get
            Set
                Me(Me.tableSpezzato.Prezzo5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Quantita() As Decimal
            Get
                Return CType(Me(Me.tableSpezzato.QuantitaColumn),Decimal)
            End Get
            Set
                Me(Me.tableSpezzato.QuantitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Categoria() As Integer
            Get
                Return CType(Me(Me.tableSpezzato.CategoriaColumn),Integer)
            End Get
            Set
                Me(Me.tableSpezzato.CategoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserIns() As String
            Get
                Return CType(Me(Me.tableSpezzato.UserInsColumn),String)
            End Get
            Set
                Me(Me.tableSpezzato.UserInsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataIns() As Date
            Get
                Return CType(Me(Me.tableSpezzato.DataInsColumn),Date)
            End Get
            Set
                Me(Me.tableSpezzato.DataInsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserMod() As String
            Get
                Try 
                    Return CType(Me(Me.tableSpezzato.UserModColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UserMod' nella tabella 'Spezzato' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpezzato.UserModColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMod() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSpezzato.DataModColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DataMod' nella tabella 'Spezzato' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpezzato.DataModColumn) = value
            End Set
        End Property
    End Class
    
End Class
