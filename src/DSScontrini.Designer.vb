'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DSScontrini"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DSScontrini
    Inherits Global.System.Data.DataSet
    
    Private tableScontrinoD As ScontrinoDDataTable
    
    Private tableScontrinoT As ScontrinoTDataTable
    
    Private relationScontrinoT_ScontrinoD As Global.System.Data.DataRelation
    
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
            If (Not (ds.Tables("ScontrinoD")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoDDataTable(ds.Tables("ScontrinoD")))
            End If
            If (Not (ds.Tables("ScontrinoT")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoTDataTable(ds.Tables("ScontrinoT")))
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
    Public ReadOnly Property ScontrinoD() As ScontrinoDDataTable
        Get
            Return Me.tableScontrinoD
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ScontrinoT() As ScontrinoTDataTable
        Get
            Return Me.tableScontrinoT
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
        Dim cln As DSScontrini = CType(MyBase.Clone,DSScontrini)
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
            If (Not (ds.Tables("ScontrinoD")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoDDataTable(ds.Tables("ScontrinoD")))
            End If
            If (Not (ds.Tables("ScontrinoT")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoTDataTable(ds.Tables("ScontrinoT")))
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
        Me.tableScontrinoD = CType(MyBase.Tables("ScontrinoD"),ScontrinoDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableScontrinoD) Is Nothing) Then
                Me.tableScontrinoD.InitVars
            End If
        End If
        Me.tableScontrinoT = CType(MyBase.Tables("ScontrinoT"),ScontrinoTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableScontrinoT) Is Nothing) Then
                Me.tableScontrinoT.InitVars
            End If
        End If
        Me.relationScontrinoT_ScontrinoD = Me.Relations("ScontrinoT_ScontrinoD")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DSScontrini"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSScontrini.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableScontrinoD = New ScontrinoDDataTable()
        MyBase.Tables.Add(Me.tableScontrinoD)
        Me.tableScontrinoT = New ScontrinoTDataTable()
        MyBase.Tables.Add(Me.tableScontrinoT)
        Me.relationScontrinoT_ScontrinoD = New Global.System.Data.DataRelation("ScontrinoT_ScontrinoD", New Global.System.Data.DataColumn() {Me.tableScontrinoT.IDScontrinoTServerColumn}, New Global.System.Data.DataColumn() {Me.tableScontrinoD.IDScontrinoTServerColumn}, false)
        Me.Relations.Add(Me.relationScontrinoT_ScontrinoD)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeScontrinoD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeScontrinoT() As Boolean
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
        Dim ds As DSScontrini = New DSScontrini()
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
    
    Public Delegate Sub ScontrinoDRowChangeEventHandler(ByVal sender As Object, ByVal e As ScontrinoDRowChangeEvent)
    
    Public Delegate Sub ScontrinoTRowChangeEventHandler(ByVal sender As Object, ByVal e As ScontrinoTRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ScontrinoDDataTable
        Inherits Global.System.Data.TypedTableBase(Of ScontrinoDRow)
        
        Private columnIDScontrinoDServer As Global.System.Data.DataColumn
        
        Private columnIDArticolo As Global.System.Data.DataColumn
        
        Private columnPrezzo As Global.System.Data.DataColumn
        
        Private columnQuantita As Global.System.Data.DataColumn
        
        Private columnSconto As Global.System.Data.DataColumn
        
        Private columnImporto As Global.System.Data.DataColumn
        
        Private columnTipoAzione As Global.System.Data.DataColumn
        
        Private columnIDScontrinoTServer As Global.System.Data.DataColumn
        
        Private columnArticolo As Global.System.Data.DataColumn
        
        Private columnTaglia As Global.System.Data.DataColumn
        
        Private columnColore As Global.System.Data.DataColumn
        
        Private columnDescrizione As Global.System.Data.DataColumn
        
        Private columnSyncCS As Global.System.Data.DataColumn
        
        Private columnStato As Global.System.Data.DataColumn
        
        Private columnPrezzoAn As Global.System.Data.DataColumn
        
        Private columnDeduzione As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ScontrinoD"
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
        Public ReadOnly Property IDScontrinoDServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDScontrinoDServer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDArticoloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDArticolo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QuantitaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantita
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ScontoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSconto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImportoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImporto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TipoAzioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoAzione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDScontrinoTServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDScontrinoTServer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ArticoloColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArticolo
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
        Public ReadOnly Property DescrizioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SyncCSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncCS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoAnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzoAn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DeduzioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeduzione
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ScontrinoDRow
            Get
                Return CType(Me.Rows(index),ScontrinoDRow)
            End Get
        End Property
        
        Public Event ScontrinoDRowChanging As ScontrinoDRowChangeEventHandler
        
        Public Event ScontrinoDRowChanged As ScontrinoDRowChangeEventHandler
        
        Public Event ScontrinoDRowDeleting As ScontrinoDRowChangeEventHandler
        
        Public Event ScontrinoDRowDeleted As ScontrinoDRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddScontrinoDRow(ByVal row As ScontrinoDRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddScontrinoDRow( _
                    ByVal IDScontrinoDServer As Integer,  _
                    ByVal IDArticolo As String,  _
                    ByVal Prezzo As Decimal,  _
                    ByVal Quantita As Decimal,  _
                    ByVal Sconto As Decimal,  _
                    ByVal Importo As Decimal,  _
                    ByVal TipoAzione As String,  _
                    ByVal parentScontrinoTRowByScontrinoT_ScontrinoD As ScontrinoTRow,  _
                    ByVal Articolo As String,  _
                    ByVal Taglia As String,  _
                    ByVal Colore As String,  _
                    ByVal Descrizione As String,  _
                    ByVal SyncCS As String,  _
                    ByVal Stato As String,  _
                    ByVal PrezzoAn As Decimal,  _
                    ByVal Deduzione As Decimal) As ScontrinoDRow
            Dim rowScontrinoDRow As ScontrinoDRow = CType(Me.NewRow,ScontrinoDRow)
            Dim columnValuesArray() As Object = New Object() {IDScontrinoDServer, IDArticolo, Prezzo, Quantita, Sconto, Importo, TipoAzione, Nothing, Articolo, Taglia, Colore, Descrizione, SyncCS, Stato, PrezzoAn, Deduzione}
            If (Not (parentScontrinoTRowByScontrinoT_ScontrinoD) Is Nothing) Then
                columnValuesArray(7) = parentScontrinoTRowByScontrinoT_ScontrinoD(0)
            End If
            rowScontrinoDRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowScontrinoDRow)
            Return rowScontrinoDRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIDScontrinoDServer(ByVal IDScontrinoDServer As Integer) As ScontrinoDRow
            Return CType(Me.Rows.Find(New Object() {IDScontrinoDServer}),ScontrinoDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ScontrinoDDataTable = CType(MyBase.Clone,ScontrinoDDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ScontrinoDDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDScontrinoDServer = MyBase.Columns("IDScontrinoDServer")
            Me.columnIDArticolo = MyBase.Columns("IDArticolo")
            Me.columnPrezzo = MyBase.Columns("Prezzo")
            Me.columnQuantita = MyBase.Columns("Quantita")
            Me.columnSconto = MyBase.Columns("Sconto")
            Me.columnImporto = MyBase.Columns("Importo")
            Me.columnTipoAzione = MyBase.Columns("TipoAzione")
            Me.columnIDScontrinoTServer = MyBase.Columns("IDScontrinoTServer")
            Me.columnArticolo = MyBase.Columns("Articolo")
            Me.columnTaglia = MyBase.Columns("Taglia")
            Me.columnColore = MyBase.Columns("Colore")
            Me.columnDescrizione = MyBase.Columns("Descrizione")
            Me.columnSyncCS = MyBase.Columns("SyncCS")
            Me.columnStato = MyBase.Columns("Stato")
            Me.columnPrezzoAn = MyBase.Columns("PrezzoAn")
            Me.columnDeduzione = MyBase.Columns("Deduzione")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDScontrinoDServer = New Global.System.Data.DataColumn("IDScontrinoDServer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoDServer)
            Me.columnIDArticolo = New Global.System.Data.DataColumn("IDArticolo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArticolo)
            Me.columnPrezzo = New Global.System.Data.DataColumn("Prezzo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo)
            Me.columnQuantita = New Global.System.Data.DataColumn("Quantita", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantita)
            Me.columnSconto = New Global.System.Data.DataColumn("Sconto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSconto)
            Me.columnImporto = New Global.System.Data.DataColumn("Importo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImporto)
            Me.columnTipoAzione = New Global.System.Data.DataColumn("TipoAzione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoAzione)
            Me.columnIDScontrinoTServer = New Global.System.Data.DataColumn("IDScontrinoTServer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoTServer)
            Me.columnArticolo = New Global.System.Data.DataColumn("Articolo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArticolo)
            Me.columnTaglia = New Global.System.Data.DataColumn("Taglia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTaglia)
            Me.columnColore = New Global.System.Data.DataColumn("Colore", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColore)
            Me.columnDescrizione = New Global.System.Data.DataColumn("Descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizione)
            Me.columnSyncCS = New Global.System.Data.DataColumn("SyncCS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSyncCS)
            Me.columnStato = New Global.System.Data.DataColumn("Stato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStato)
            Me.columnPrezzoAn = New Global.System.Data.DataColumn("PrezzoAn", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzoAn)
            Me.columnDeduzione = New Global.System.Data.DataColumn("Deduzione", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeduzione)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDScontrinoDServer}, true))
            Me.columnIDScontrinoDServer.AllowDBNull = false
            Me.columnIDScontrinoDServer.Unique = true
            Me.columnIDArticolo.AllowDBNull = false
            Me.columnIDArticolo.MaxLength = 50
            Me.columnPrezzo.AllowDBNull = false
            Me.columnSconto.AllowDBNull = false
            Me.columnImporto.AllowDBNull = false
            Me.columnTipoAzione.AllowDBNull = false
            Me.columnTipoAzione.MaxLength = 5
            Me.columnIDScontrinoTServer.AllowDBNull = false
            Me.columnArticolo.AllowDBNull = false
            Me.columnArticolo.MaxLength = 50
            Me.columnTaglia.AllowDBNull = false
            Me.columnTaglia.MaxLength = 5
            Me.columnColore.AllowDBNull = false
            Me.columnColore.MaxLength = 5
            Me.columnDescrizione.AllowDBNull = false
            Me.columnDescrizione.MaxLength = 100
            Me.columnSyncCS.AllowDBNull = false
            Me.columnSyncCS.MaxLength = 10
            Me.columnStato.AllowDBNull = false
            Me.columnStato.MaxLength = 5
            Me.columnPrezzoAn.AllowDBNull = false
            Me.columnDeduzione.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewScontrinoDRow() As ScontrinoDRow
            Return CType(Me.NewRow,ScontrinoDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ScontrinoDRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ScontrinoDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ScontrinoDRowChanged(Me, New ScontrinoDRowChangeEvent(CType(e.Row,ScontrinoDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ScontrinoDRowChanging(Me, New ScontrinoDRowChangeEvent(CType(e.Row,ScontrinoDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ScontrinoDRowDeleted(Me, New ScontrinoDRowChangeEvent(CType(e.Row,ScontrinoDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ScontrinoDRowDeleting(Me, New ScontrinoDRowChangeEvent(CType(e.Row,ScontrinoDRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveScontrinoDRow(ByVal row As ScontrinoDRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSScontrini = New DSScontrini()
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
            attribute2.FixedValue = "ScontrinoDDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ScontrinoTDataTable
        Inherits Global.System.Data.TypedTableBase(Of ScontrinoTRow)
        
        Private columnIDScontrinoTServer As Global.System.Data.DataColumn
        
        Private columnIDScontrinoTClient As Global.System.Data.DataColumn
        
        Private columnNumeroScontrinoCassa As Global.System.Data.DataColumn
        
        Private columnNumeroCassa As Global.System.Data.DataColumn
        
        Private columnData As Global.System.Data.DataColumn
        
        Private columnDeduzione As Global.System.Data.DataColumn
        
        Private columnTotale As Global.System.Data.DataColumn
        
        Private columnTipoPagamento As Global.System.Data.DataColumn
        
        Private columnStato As Global.System.Data.DataColumn
        
        Private columnCodiceCard As Global.System.Data.DataColumn
        
        Private columnFasciaPrezzo As Global.System.Data.DataColumn
        
        Private columnSyncCS As Global.System.Data.DataColumn
        
        Private columnCitta As Global.System.Data.DataColumn
        
        Private columnCommesso As Global.System.Data.DataColumn
        
        Private columnIDNegozio As Global.System.Data.DataColumn
        
        Private columnIDOperatore As Global.System.Data.DataColumn
        
        Private columnSconto As Global.System.Data.DataColumn
        
        Private columnTotaleVersato As Global.System.Data.DataColumn
        
        Private columnResto As Global.System.Data.DataColumn
        
        Private columnCapi As Global.System.Data.DataColumn
        
        Private columnNegozio As Global.System.Data.DataColumn
        
        Private columnNote As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ScontrinoT"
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
        Public ReadOnly Property IDScontrinoTServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDScontrinoTServer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDScontrinoTClientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDScontrinoTClient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroScontrinoCassaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumeroScontrinoCassa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroCassaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumeroCassa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnData
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DeduzioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeduzione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TipoPagamentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoPagamento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodiceCardColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodiceCard
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FasciaPrezzoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFasciaPrezzo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SyncCSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncCS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CittaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCitta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CommessoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommesso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDNegozioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDNegozio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDOperatoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDOperatore
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ScontoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSconto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotaleVersatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotaleVersato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnResto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CapiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCapi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NegozioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNegozio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NoteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNote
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ScontrinoTRow
            Get
                Return CType(Me.Rows(index),ScontrinoTRow)
            End Get
        End Property
        
        Public Event ScontrinoTRowChanging As ScontrinoTRowChangeEventHandler
        
        Public Event ScontrinoTRowChanged As ScontrinoTRowChangeEventHandler
        
        Public Event ScontrinoTRowDeleting As ScontrinoTRowChangeEventHandler
        
        Public Event ScontrinoTRowDeleted As ScontrinoTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddScontrinoTRow(ByVal row As ScontrinoTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddScontrinoTRow( _
                    ByVal IDScontrinoTServer As Integer,  _
                    ByVal IDScontrinoTClient As Integer,  _
                    ByVal NumeroScontrinoCassa As Integer,  _
                    ByVal NumeroCassa As Integer,  _
                    ByVal Data As Date,  _
                    ByVal Deduzione As Decimal,  _
                    ByVal Totale As Decimal,  _
                    ByVal TipoPagamento As String,  _
                    ByVal Stato As String,  _
                    ByVal CodiceCard As String,  _
                    ByVal FasciaPrezzo As Integer,  _
                    ByVal SyncCS As String,  _
                    ByVal Citta As String,  _
                    ByVal Commesso As String,  _
                    ByVal IDNegozio As String,  _
                    ByVal IDOperatore As Integer,  _
                    ByVal Sconto As Decimal,  _
                    ByVal TotaleVersato As Decimal,  _
                    ByVal Resto As Decimal,  _
                    ByVal Capi As Decimal,  _
                    ByVal Negozio As String,  _
                    ByVal Note As String) As ScontrinoTRow
            Dim rowScontrinoTRow As ScontrinoTRow = CType(Me.NewRow,ScontrinoTRow)
            Dim columnValuesArray() As Object = New Object() {IDScontrinoTServer, IDScontrinoTClient, NumeroScontrinoCassa, NumeroCassa, Data, Deduzione, Totale, TipoPagamento, Stato, CodiceCard, FasciaPrezzo, SyncCS, Citta, Commesso, IDNegozio, IDOperatore, Sconto, TotaleVersato, Resto, Capi, Negozio, Note}
            rowScontrinoTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowScontrinoTRow)
            Return rowScontrinoTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIDScontrinoTServer(ByVal IDScontrinoTServer As Integer) As ScontrinoTRow
            Return CType(Me.Rows.Find(New Object() {IDScontrinoTServer}),ScontrinoTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ScontrinoTDataTable = CType(MyBase.Clone,ScontrinoTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ScontrinoTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDScontrinoTServer = MyBase.Columns("IDScontrinoTServer")
            Me.columnIDScontrinoTClient = MyBase.Columns("IDScontrinoTClient")
            Me.columnNumeroScontrinoCassa = MyBase.Columns("NumeroScontrinoCassa")
            Me.columnNumeroCassa = MyBase.Columns("NumeroCassa")
            Me.columnData = MyBase.Columns("Data")
            Me.columnDeduzione = MyBase.Columns("Deduzione")
            Me.columnTotale = MyBase.Columns("Totale")
            Me.columnTipoPagamento = MyBase.Columns("TipoPagamento")
            Me.columnStato = MyBase.Columns("Stato")
            Me.columnCodiceCard = MyBase.Columns("CodiceCard")
            Me.columnFasciaPrezzo = MyBase.Columns("FasciaPrezzo")
            Me.columnSyncCS = MyBase.Columns("SyncCS")
            Me.columnCitta = MyBase.Columns("Citta")
            Me.columnCommesso = MyBase.Columns("Commesso")
            Me.columnIDNegozio = MyBase.Columns("IDNegozio")
            Me.columnIDOperatore = MyBase.Columns("IDOperatore")
            Me.columnSconto = MyBase.Columns("Sconto")
            Me.columnTotaleVersato = MyBase.Columns("TotaleVersato")
            Me.columnResto = MyBase.Columns("Resto")
            Me.columnCapi = MyBase.Columns("Capi")
            Me.columnNegozio = MyBase.Columns("Negozio")
            Me.columnNote = MyBase.Columns("Note")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDScontrinoTServer = New Global.System.Data.DataColumn("IDScontrinoTServer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoTServer)
            Me.columnIDScontrinoTClient = New Global.System.Data.DataColumn("IDScontrinoTClient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoTClient)
            Me.columnNumeroScontrinoCassa = New Global.System.Data.DataColumn("NumeroScontrinoCassa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroScontrinoCassa)
            Me.columnNumeroCassa = New Global.System.Data.DataColumn("NumeroCassa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroCassa)
            Me.columnData = New Global.System.Data.DataColumn("Data", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnData)
            Me.columnDeduzione = New Global.System.Data.DataColumn("Deduzione", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeduzione)
            Me.columnTotale = New Global.System.Data.DataColumn("Totale", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotale)
            Me.columnTipoPagamento = New Global.System.Data.DataColumn("TipoPagamento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoPagamento)
            Me.columnStato = New Global.System.Data.DataColumn("Stato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStato)
            Me.columnCodiceCard = New Global.System.Data.DataColumn("CodiceCard", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodiceCard)
            Me.columnFasciaPrezzo = New Global.System.Data.DataColumn("FasciaPrezzo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFasciaPrezzo)
            Me.columnSyncCS = New Global.System.Data.DataColumn("SyncCS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSyncCS)
            Me.columnCitta = New Global.System.Data.DataColumn("Citta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCitta)
            Me.columnCommesso = New Global.System.Data.DataColumn("Commesso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommesso)
            Me.columnIDNegozio = New Global.System.Data.DataColumn("IDNegozio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDNegozio)
            Me.columnIDOperatore = New Global.System.Data.DataColumn("IDOperatore", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDOperatore)
            Me.columnSconto = New Global.System.Data.DataColumn("Sconto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSconto)
            Me.columnTotaleVersato = New Global.System.Data.DataColumn("TotaleVersato", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotaleVersato)
            Me.columnResto = New Global.System.Data.DataColumn("Resto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResto)
            Me.columnCapi = New Global.System.Data.DataColumn("Capi", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCapi)
            Me.columnNegozio = New Global.System.Data.DataColumn("Negozio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNegozio)
            Me.columnNote = New Global.System.Data.DataColumn("Note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNote)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDScontrinoTServer}, true))
            Me.columnIDScontrinoTServer.AllowDBNull = false
            Me.columnIDScontrinoTServer.Unique = true
            Me.columnData.AllowDBNull = false
            Me.columnDeduzione.AllowDBNull = false
            Me.columnTotale.AllowDBNull = false
            Me.columnTipoPagamento.AllowDBNull = false
            Me.columnTipoPagamento.MaxLength = 20
            Me.columnStato.AllowDBNull = false
            Me.columnStato.MaxLength = 5
            Me.columnCodiceCard.MaxLength = 50
            Me.columnFasciaPrezzo.AllowDBNull = false
            Me.columnSyncCS.AllowDBNull = false
            Me.columnSyncCS.MaxLength = 10
            Me.columnCitta.MaxLength = 50
            Me.columnCommesso.MaxLength = 50
            Me.columnIDNegozio.AllowDBNull = false
            Me.columnIDNegozio.MaxLength = 10
            Me.columnIDOperatore.AllowDBNull = false
            Me.columnSconto.AllowDBNull = false
            Me.columnTotaleVersato.AllowDBNull = false
            Me.columnResto.AllowDBNull = false
            Me.columnCapi.ReadOnly = true
            Me.columnNegozio.MaxLength = 150
            Me.columnNote.MaxLength = 250
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewScontrinoTRow() As ScontrinoTRow
            Return CType(Me.NewRow,ScontrinoTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ScontrinoTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ScontrinoTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ScontrinoTRowChanged(Me, New ScontrinoTRowChangeEvent(CType(e.Row,ScontrinoTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ScontrinoTRowChanging(Me, New ScontrinoTRowChangeEvent(CType(e.Row,ScontrinoTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ScontrinoTRowDeleted(Me, New ScontrinoTRowChangeEvent(CType(e.Row,ScontrinoTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ScontrinoTRowDeleting(Me, New ScontrinoTRowChangeEvent(CType(e.Row,ScontrinoTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveScontrinoTRow(ByVal row As ScontrinoTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSScontrini = New DSScontrini()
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
            attribute2.FixedValue = "ScontrinoTDataTable"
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
    Partial Public Class ScontrinoDRow
        Inherits Global.System.Data.DataRow
        
        Private tableScontrinoD As ScontrinoDDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableScontrinoD = CType(Me.Table,ScontrinoDDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDScontrinoDServer() As Integer
            Get
                Return CType(Me(Me.tableScontrinoD.IDScontrinoDServerColumn),Integer)
            End Get
            Set
                Me(Me.tableScontrinoD.IDScontrinoDServerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDArticolo() As String
            Get
                Return CType(Me(Me.tableScontrinoD.IDArticoloColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.IDArticoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prezzo() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoD.PrezzoColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoD.PrezzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Quantita() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoD.QuantitaColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Quantita' nella tabella 'ScontrinoD' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoD.QuantitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sconto() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoD.ScontoColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoD.ScontoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Importo() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoD.ImportoColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoD.ImportoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TipoAzione() As String
            Get
                Return CType(Me(Me.tableScontrinoD.TipoAzioneColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.TipoAzioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDScontrinoTServer() As Integer
            Get
                Return CType(Me(Me.tableScontrinoD.IDScontrinoTServerColumn),Integer)
            End Get
            Set
                Me(Me.tableScontrinoD.IDScontrinoTServerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Articolo() As String
            Get
                Return CType(Me(Me.tableScontrinoD.ArticoloColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.ArticoloColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Taglia() As String
            Get
                Return CType(Me(Me.tableScontrinoD.TagliaColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.TagliaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Colore() As String
            Get
                Return CType(Me(Me.tableScontrinoD.ColoreColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.ColoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Descrizione() As String
            Get
                Return CType(Me(Me.tableScontrinoD.DescrizioneColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.DescrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SyncCS() As String
            Get
                Return CType(Me(Me.tableScontrinoD.SyncCSColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.SyncCSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Stato() As String
            Get
                Return CType(Me(Me.tableScontrinoD.StatoColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.StatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrezzoAn() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoD.PrezzoAnColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoD.PrezzoAnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Deduzione() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoD.DeduzioneColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoD.DeduzioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScontrinoTRow() As ScontrinoTRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ScontrinoT_ScontrinoD")),ScontrinoTRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("ScontrinoT_ScontrinoD"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQuantitaNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoD.QuantitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQuantitaNull()
            Me(Me.tableScontrinoD.QuantitaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ScontrinoTRow
        Inherits Global.System.Data.DataRow
        
        Private tableScontrinoT As ScontrinoTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableScontrinoT = CType(Me.Table,ScontrinoTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDScontrinoTServer() As Integer
            Get
                Return CType(Me(Me.tableScontrinoT.IDScontrinoTServerColumn),Integer)
            End Get
            Set
                Me(Me.tableScontrinoT.IDScontrinoTServerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDScontrinoTClient() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.IDScontrinoTClientColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IDScontrinoTClient' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.IDScontrinoTClientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroScontrinoCassa() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.NumeroScontrinoCassaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NumeroScontrinoCassa' nella tabella 'ScontrinoT' è " & _
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.NumeroScontrinoCassaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroCassa() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.NumeroCassaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NumeroCassa' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.NumeroCassaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Data() As Date
            Get
                Return CType(Me(Me.tableScontrinoT.DataColumn),Date)
            End Get
            Set
                Me(Me.tableScontrinoT.DataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Deduzione() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.DeduzioneColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.DeduzioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Totale() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.TotaleColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.TotaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TipoPagamento() As String
            Get
                Return CType(Me(Me.tableScontrinoT.TipoPagamentoColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT.TipoPagamentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Stato() As String
            Get
                Return CType(Me(Me.tableScontrinoT.StatoColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT.StatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodiceCard() As String
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.CodiceCardColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CodiceCard' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.CodiceCardColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FasciaPrezzo() As Integer
            Get
                Return CType(Me(Me.tableScontrinoT.FasciaPrezzoColumn),Integer)
            End Get
            Set
                Me(Me.tableScontrinoT.FasciaPrezzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SyncCS() As String
            Get
                Return CType(Me(Me.tableScontrinoT.SyncCSColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT.SyncCSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Citta() As String
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.CittaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Citta' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.CittaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Commesso() As String
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.CommessoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Commesso' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.CommessoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDNegozio() As String
            Get
                Return CType(Me(Me.tableScontrinoT.IDNegozioColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT.IDNegozioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDOperatore() As Integer
            Get
                Return CType(Me(Me.tableScontrinoT.IDOperatoreColumn),Integer)
            End Get
            Set
                Me(Me.tableScontrinoT.IDOperatoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sconto() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.ScontoColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.ScontoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotaleVersato() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.TotaleVersatoColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.TotaleVersatoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Resto() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.RestoColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.RestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Capi() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.CapiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Capi' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.CapiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Negozio() As String
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.NegozioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Negozio' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.NegozioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Note() As String
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.NoteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Note' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.NoteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDScontrinoTClientNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.IDScontrinoTClientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDScontrinoTClientNull()
            Me(Me.tableScontrinoT.IDScontrinoTClientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroScontrinoCassaNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.NumeroScontrinoCassaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroScontrinoCassaNull()
            Me(Me.tableScontrinoT.NumeroScontrinoCassaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNumeroCassaNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.NumeroCassaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNumeroCassaNull()
            Me(Me.tableScontrinoT.NumeroCassaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodiceCardNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.CodiceCardColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodiceCardNull()
            Me(Me.tableScontrinoT.CodiceCardColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCittaNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.CittaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCittaNull()
            Me(Me.tableScontrinoT.CittaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCommessoNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.CommessoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCommessoNull()
            Me(Me.tableScontrinoT.CommessoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCapiNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.CapiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCapiNull()
            Me(Me.tableScontrinoT.CapiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNegozioNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.NegozioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNegozioNull()
            Me(Me.tableScontrinoT.NegozioColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoteNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.NoteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoteNull()
            Me(Me.tableScontrinoT.NoteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetScontrinoDRows() As ScontrinoDRow()
            If (Me.Table.ChildRelations("ScontrinoT_ScontrinoD") Is Nothing) Then
                Return New ScontrinoDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ScontrinoT_ScontrinoD")),ScontrinoDRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ScontrinoDRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ScontrinoDRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ScontrinoDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ScontrinoDRow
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ScontrinoTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ScontrinoTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ScontrinoTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ScontrinoTRow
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
End Class
