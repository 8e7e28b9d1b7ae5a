'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(True),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DataSet1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Private tableScontrinoT As ScontrinoTDataTable
    
    Private tableScontrinoD As ScontrinoDDataTable
    
    Private tableScontrinoT_Promo As ScontrinoT_PromoDataTable
    
    Private relationScontrinoD_ScontrinoT As Global.System.Data.DataRelation
    
    Private relationScontrinoT_Promo As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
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
            If (Not (ds.Tables("ScontrinoT")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoTDataTable(ds.Tables("ScontrinoT")))
            End If
            If (Not (ds.Tables("ScontrinoD")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoDDataTable(ds.Tables("ScontrinoD")))
            End If
            If (Not (ds.Tables("ScontrinoT_Promo")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoT_PromoDataTable(ds.Tables("ScontrinoT_Promo")))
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
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ScontrinoT() As ScontrinoTDataTable
        Get
            Return Me.tableScontrinoT
        End Get
    End Property
    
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
    Public ReadOnly Property ScontrinoT_Promo() As ScontrinoT_PromoDataTable
        Get
            Return Me.tableScontrinoT_Promo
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
        Dim cln As DataSet1 = CType(MyBase.Clone,DataSet1)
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
            If (Not (ds.Tables("ScontrinoT")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoTDataTable(ds.Tables("ScontrinoT")))
            End If
            If (Not (ds.Tables("ScontrinoD")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoDDataTable(ds.Tables("ScontrinoD")))
            End If
            If (Not (ds.Tables("ScontrinoT_Promo")) Is Nothing) Then
                MyBase.Tables.Add(New ScontrinoT_PromoDataTable(ds.Tables("ScontrinoT_Promo")))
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
        Me.tableScontrinoT = CType(MyBase.Tables("ScontrinoT"),ScontrinoTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableScontrinoT) Is Nothing) Then
                Me.tableScontrinoT.InitVars
            End If
        End If
        Me.tableScontrinoD = CType(MyBase.Tables("ScontrinoD"),ScontrinoDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableScontrinoD) Is Nothing) Then
                Me.tableScontrinoD.InitVars
            End If
        End If
        Me.tableScontrinoT_Promo = CType(MyBase.Tables("ScontrinoT_Promo"),ScontrinoT_PromoDataTable)
        If (initTable = true) Then
            If (Not (Me.tableScontrinoT_Promo) Is Nothing) Then
                Me.tableScontrinoT_Promo.InitVars
            End If
        End If
        Me.relationScontrinoD_ScontrinoT = Me.Relations("ScontrinoD_ScontrinoT")
        Me.relationScontrinoT_Promo = Me.Relations("ScontrinoT_Promo")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DataSet1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DataSet1.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableScontrinoT = New ScontrinoTDataTable()
        MyBase.Tables.Add(Me.tableScontrinoT)
        Me.tableScontrinoD = New ScontrinoDDataTable()
        MyBase.Tables.Add(Me.tableScontrinoD)
        Me.tableScontrinoT_Promo = New ScontrinoT_PromoDataTable()
        MyBase.Tables.Add(Me.tableScontrinoT_Promo)
        Me.relationScontrinoD_ScontrinoT = New Global.System.Data.DataRelation("ScontrinoD_ScontrinoT", New Global.System.Data.DataColumn() {Me.tableScontrinoT.IDScontrinoTServerColumn}, New Global.System.Data.DataColumn() {Me.tableScontrinoD.IDScontrinoTServerColumn}, false)
        Me.Relations.Add(Me.relationScontrinoD_ScontrinoT)
        Me.relationScontrinoT_Promo = New Global.System.Data.DataRelation("ScontrinoT_Promo", New Global.System.Data.DataColumn() {Me.tableScontrinoT.IDScontrinoTServerColumn}, New Global.System.Data.DataColumn() {Me.tableScontrinoT_Promo.IDScontrinoTServerColumn}, false)
        Me.Relations.Add(Me.relationScontrinoT_Promo)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeScontrinoT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeScontrinoD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeScontrinoT_Promo() As Boolean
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
        Dim ds As DataSet1 = New DataSet1()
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
    
    Public Delegate Sub ScontrinoTRowChangeEventHandler(ByVal sender As Object, ByVal e As ScontrinoTRowChangeEvent)
    
    Public Delegate Sub ScontrinoDRowChangeEventHandler(ByVal sender As Object, ByVal e As ScontrinoDRowChangeEvent)
    
    Public Delegate Sub ScontrinoT_PromoRowChangeEventHandler(ByVal sender As Object, ByVal e As ScontrinoT_PromoRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ScontrinoTDataTable
        Inherits Global.System.Data.TypedTableBase(Of ScontrinoTRow)
        
        Private columnIDScontrinoTServer As Global.System.Data.DataColumn
        
        Private columnIDScontrinoTClient As Global.System.Data.DataColumn
        
        Private columnIDNegozio As Global.System.Data.DataColumn
        
        Private columnIDOperatore As Global.System.Data.DataColumn
        
        Private columnNumeroScontrinoCassa As Global.System.Data.DataColumn
        
        Private columnNumeroCassa As Global.System.Data.DataColumn
        
        Private columnData As Global.System.Data.DataColumn
        
        Private columnSconto As Global.System.Data.DataColumn
        
        Private columnDeduzione As Global.System.Data.DataColumn
        
        Private columnTotale As Global.System.Data.DataColumn
        
        Private columnTotaleVersato As Global.System.Data.DataColumn
        
        Private columnResto As Global.System.Data.DataColumn
        
        Private columnTipoPagamento As Global.System.Data.DataColumn
        
        Private columnStato As Global.System.Data.DataColumn
        
        Private columnCodiceCard As Global.System.Data.DataColumn
        
        Private columnUserIns As Global.System.Data.DataColumn
        
        Private columnDataIns As Global.System.Data.DataColumn
        
        Private columnUserMod As Global.System.Data.DataColumn
        
        Private columnDataMod As Global.System.Data.DataColumn
        
        Private columnFasciaPrezzo As Global.System.Data.DataColumn
        
        Private columnSyncCS As Global.System.Data.DataColumn
        
        Private columnAnno As Global.System.Data.DataColumn
        
        Private columnStagione As Global.System.Data.DataColumn
        
        Private columnIDCliente As Global.System.Data.DataColumn
        
        Private columnVersatoCONT As Global.System.Data.DataColumn
        
        Private columnVersatoPOS As Global.System.Data.DataColumn
        
        Private columnVersatoCARTA As Global.System.Data.DataColumn
        
        Private columnVersatoASSEGNI As Global.System.Data.DataColumn
        
        Private columnVersatoALTRO As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property ScontoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSconto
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
        Public ReadOnly Property IDClienteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCliente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VersatoCONTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVersatoCONT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VersatoPOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVersatoPOS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VersatoCARTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVersatoCARTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VersatoASSEGNIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVersatoASSEGNI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VersatoALTROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVersatoALTRO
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
                    ByVal IDNegozio As String,  _
                    ByVal IDOperatore As Integer,  _
                    ByVal NumeroScontrinoCassa As Integer,  _
                    ByVal NumeroCassa As Integer,  _
                    ByVal Data As Date,  _
                    ByVal Sconto As Decimal,  _
                    ByVal Deduzione As Decimal,  _
                    ByVal Totale As Decimal,  _
                    ByVal TotaleVersato As Decimal,  _
                    ByVal Resto As Decimal,  _
                    ByVal TipoPagamento As String,  _
                    ByVal Stato As String,  _
                    ByVal CodiceCard As String,  _
                    ByVal UserIns As String,  _
                    ByVal DataIns As Date,  _
                    ByVal UserMod As String,  _
                    ByVal DataMod As Date,  _
                    ByVal FasciaPrezzo As Integer,  _
                    ByVal SyncCS As String,  _
                    ByVal Anno As String,  _
                    ByVal Stagione As String,  _
                    ByVal IDCliente As Integer,  _
                    ByVal VersatoCONT As Decimal,  _
                    ByVal VersatoPOS As Decimal,  _
                    ByVal VersatoCARTA As Decimal,  _
                    ByVal VersatoASSEGNI As Decimal,  _
                    ByVal VersatoALTRO As Decimal,  _
                    ByVal Note As String) As ScontrinoTRow
            Dim rowScontrinoTRow As ScontrinoTRow = CType(Me.NewRow,ScontrinoTRow)
            Dim columnValuesArray() As Object = New Object() {IDScontrinoTServer, IDScontrinoTClient, IDNegozio, IDOperatore, NumeroScontrinoCassa, NumeroCassa, Data, Sconto, Deduzione, Totale, TotaleVersato, Resto, TipoPagamento, Stato, CodiceCard, UserIns, DataIns, UserMod, DataMod, FasciaPrezzo, SyncCS, Anno, Stagione, IDCliente, VersatoCONT, VersatoPOS, VersatoCARTA, VersatoASSEGNI, VersatoALTRO, Note}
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
            Me.columnIDNegozio = MyBase.Columns("IDNegozio")
            Me.columnIDOperatore = MyBase.Columns("IDOperatore")
            Me.columnNumeroScontrinoCassa = MyBase.Columns("NumeroScontrinoCassa")
            Me.columnNumeroCassa = MyBase.Columns("NumeroCassa")
            Me.columnData = MyBase.Columns("Data")
            Me.columnSconto = MyBase.Columns("Sconto")
            Me.columnDeduzione = MyBase.Columns("Deduzione")
            Me.columnTotale = MyBase.Columns("Totale")
            Me.columnTotaleVersato = MyBase.Columns("TotaleVersato")
            Me.columnResto = MyBase.Columns("Resto")
            Me.columnTipoPagamento = MyBase.Columns("TipoPagamento")
            Me.columnStato = MyBase.Columns("Stato")
            Me.columnCodiceCard = MyBase.Columns("CodiceCard")
            Me.columnUserIns = MyBase.Columns("UserIns")
            Me.columnDataIns = MyBase.Columns("DataIns")
            Me.columnUserMod = MyBase.Columns("UserMod")
            Me.columnDataMod = MyBase.Columns("DataMod")
            Me.columnFasciaPrezzo = MyBase.Columns("FasciaPrezzo")
            Me.columnSyncCS = MyBase.Columns("SyncCS")
            Me.columnAnno = MyBase.Columns("Anno")
            Me.columnStagione = MyBase.Columns("Stagione")
            Me.columnIDCliente = MyBase.Columns("IDCliente")
            Me.columnVersatoCONT = MyBase.Columns("VersatoCONT")
            Me.columnVersatoPOS = MyBase.Columns("VersatoPOS")
            Me.columnVersatoCARTA = MyBase.Columns("VersatoCARTA")
            Me.columnVersatoASSEGNI = MyBase.Columns("VersatoASSEGNI")
            Me.columnVersatoALTRO = MyBase.Columns("VersatoALTRO")
            Me.columnNote = MyBase.Columns("Note")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDScontrinoTServer = New Global.System.Data.DataColumn("IDScontrinoTServer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoTServer)
            Me.columnIDScontrinoTClient = New Global.System.Data.DataColumn("IDScontrinoTClient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoTClient)
            Me.columnIDNegozio = New Global.System.Data.DataColumn("IDNegozio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDNegozio)
            Me.columnIDOperatore = New Global.System.Data.DataColumn("IDOperatore", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDOperatore)
            Me.columnNumeroScontrinoCassa = New Global.System.Data.DataColumn("NumeroScontrinoCassa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroScontrinoCassa)
            Me.columnNumeroCassa = New Global.System.Data.DataColumn("NumeroCassa", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroCassa)
            Me.columnData = New Global.System.Data.DataColumn("Data", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnData)
            Me.columnSconto = New Global.System.Data.DataColumn("Sconto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSconto)
            Me.columnDeduzione = New Global.System.Data.DataColumn("Deduzione", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeduzione)
            Me.columnTotale = New Global.System.Data.DataColumn("Totale", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotale)
            Me.columnTotaleVersato = New Global.System.Data.DataColumn("TotaleVersato", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotaleVersato)
            Me.columnResto = New Global.System.Data.DataColumn("Resto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResto)
            Me.columnTipoPagamento = New Global.System.Data.DataColumn("TipoPagamento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoPagamento)
            Me.columnStato = New Global.System.Data.DataColumn("Stato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStato)
            Me.columnCodiceCard = New Global.System.Data.DataColumn("CodiceCard", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodiceCard)
            Me.columnUserIns = New Global.System.Data.DataColumn("UserIns", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserIns)
            Me.columnDataIns = New Global.System.Data.DataColumn("DataIns", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataIns)
            Me.columnUserMod = New Global.System.Data.DataColumn("UserMod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserMod)
            Me.columnDataMod = New Global.System.Data.DataColumn("DataMod", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMod)
            Me.columnFasciaPrezzo = New Global.System.Data.DataColumn("FasciaPrezzo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFasciaPrezzo)
            Me.columnSyncCS = New Global.System.Data.DataColumn("SyncCS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSyncCS)
            Me.columnAnno = New Global.System.Data.DataColumn("Anno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnno)
            Me.columnStagione = New Global.System.Data.DataColumn("Stagione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStagione)
            Me.columnIDCliente = New Global.System.Data.DataColumn("IDCliente", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCliente)
            Me.columnVersatoCONT = New Global.System.Data.DataColumn("VersatoCONT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVersatoCONT)
            Me.columnVersatoPOS = New Global.System.Data.DataColumn("VersatoPOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVersatoPOS)
            Me.columnVersatoCARTA = New Global.System.Data.DataColumn("VersatoCARTA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVersatoCARTA)
            Me.columnVersatoASSEGNI = New Global.System.Data.DataColumn("VersatoASSEGNI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVersatoASSEGNI)
            Me.columnVersatoALTRO = New Global.System.Data.DataColumn("VersatoALTRO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVersatoALTRO)
            Me.columnNote = New Global.System.Data.DataColumn("Note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNote)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDScontrinoTServer}, true))
            Me.columnIDScontrinoTServer.AllowDBNull = false
            Me.columnIDScontrinoTServer.Unique = true
            Me.columnIDNegozio.AllowDBNull = false
            Me.columnIDNegozio.MaxLength = 10
            Me.columnIDOperatore.AllowDBNull = false
            Me.columnData.AllowDBNull = false
            Me.columnSconto.AllowDBNull = false
            Me.columnDeduzione.AllowDBNull = false
            Me.columnTotale.AllowDBNull = false
            Me.columnTotaleVersato.AllowDBNull = false
            Me.columnResto.AllowDBNull = false
            Me.columnTipoPagamento.AllowDBNull = false
            Me.columnTipoPagamento.MaxLength = 20
            Me.columnStato.AllowDBNull = false
            Me.columnStato.MaxLength = 5
            Me.columnCodiceCard.MaxLength = 50
            Me.columnUserIns.AllowDBNull = false
            Me.columnUserIns.MaxLength = 50
            Me.columnDataIns.AllowDBNull = false
            Me.columnUserMod.MaxLength = 50
            Me.columnFasciaPrezzo.AllowDBNull = false
            Me.columnSyncCS.AllowDBNull = false
            Me.columnSyncCS.MaxLength = 10
            Me.columnAnno.AllowDBNull = false
            Me.columnAnno.MaxLength = 5
            Me.columnStagione.AllowDBNull = false
            Me.columnStagione.MaxLength = 5
            Me.columnVersatoCONT.AllowDBNull = false
            Me.columnVersatoPOS.AllowDBNull = false
            Me.columnVersatoCARTA.AllowDBNull = false
            Me.columnVersatoASSEGNI.AllowDBNull = false
            Me.columnVersatoALTRO.AllowDBNull = false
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
            If (Not (Me.ScontrinoTRowChangedEvent) Is Nothing) Then
                RaiseEvent ScontrinoTRowChanged(Me, New ScontrinoTRowChangeEvent(CType(e.Row,ScontrinoTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ScontrinoTRowChangingEvent) Is Nothing) Then
                RaiseEvent ScontrinoTRowChanging(Me, New ScontrinoTRowChangeEvent(CType(e.Row,ScontrinoTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ScontrinoTRowDeletedEvent) Is Nothing) Then
                RaiseEvent ScontrinoTRowDeleted(Me, New ScontrinoTRowChangeEvent(CType(e.Row,ScontrinoTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ScontrinoTRowDeletingEvent) Is Nothing) Then
                RaiseEvent ScontrinoTRowDeleting(Me, New ScontrinoTRowChangeEvent(CType(e.Row,ScontrinoTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveScontrinoTRow(ByVal row As ScontrinoTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSet1 = New DataSet1()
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ScontrinoDDataTable
        Inherits Global.System.Data.TypedTableBase(Of ScontrinoDRow)
        
        Private columnIDScontrinoDServer As Global.System.Data.DataColumn
        
        Private columnIDScontrinoDClient As Global.System.Data.DataColumn
        
        Private columnIDScontrinoTServer As Global.System.Data.DataColumn
        
        Private columnIDArticolo As Global.System.Data.DataColumn
        
        Private columnPrezzo As Global.System.Data.DataColumn
        
        Private columnQuantita As Global.System.Data.DataColumn
        
        Private columnSconto As Global.System.Data.DataColumn
        
        Private columnDeduzione As Global.System.Data.DataColumn
        
        Private columnImporto As Global.System.Data.DataColumn
        
        Private columnTipoAzione As Global.System.Data.DataColumn
        
        Private columnNote As Global.System.Data.DataColumn
        
        Private columnSyncCS As Global.System.Data.DataColumn
        
        Private columnStato As Global.System.Data.DataColumn
        
        Private columnUserIns As Global.System.Data.DataColumn
        
        Private columnDataIns As Global.System.Data.DataColumn
        
        Private columnUserMod As Global.System.Data.DataColumn
        
        Private columnDataMod As Global.System.Data.DataColumn
        
        Private columnCategoria As Global.System.Data.DataColumn
        
        Private columnPeso As Global.System.Data.DataColumn
        
        Private columnCostoAn As Global.System.Data.DataColumn
        
        Private columnPrezzoAn As Global.System.Data.DataColumn
        
        Private columnFasciaPrezzo As Global.System.Data.DataColumn
        
        Private columnPrezzoFascia As Global.System.Data.DataColumn
        
        Private columnAnnoAn As Global.System.Data.DataColumn
        
        Private columnStagioneAn As Global.System.Data.DataColumn
        
        Private columnIVA As Global.System.Data.DataColumn
        
        Private columnIDOperatore As Global.System.Data.DataColumn
        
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
        Public ReadOnly Property IDScontrinoDClientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDScontrinoDClient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDScontrinoTServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDScontrinoTServer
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
        Public ReadOnly Property DeduzioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeduzione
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
        Public ReadOnly Property NoteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNote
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategoria
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PesoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPeso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CostoAnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCostoAn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoAnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzoAn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FasciaPrezzoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFasciaPrezzo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezzoFasciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezzoFascia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AnnoAnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAnnoAn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StagioneAnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStagioneAn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDOperatoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDOperatore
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
                    ByVal IDScontrinoDClient As Integer,  _
                    ByVal parentScontrinoTRowByScontrinoD_ScontrinoT As ScontrinoTRow,  _
                    ByVal IDArticolo As String,  _
                    ByVal Prezzo As Decimal,  _
                    ByVal Quantita As Decimal,  _
                    ByVal Sconto As Decimal,  _
                    ByVal Deduzione As Decimal,  _
                    ByVal Importo As Decimal,  _
                    ByVal TipoAzione As String,  _
                    ByVal Note As String,  _
                    ByVal SyncCS As String,  _
                    ByVal Stato As String,  _
                    ByVal UserIns As String,  _
                    ByVal DataIns As Date,  _
                    ByVal UserMod As String,  _
                    ByVal DataMod As Date,  _
                    ByVal Categoria As Integer,  _
                    ByVal Peso As Decimal,  _
                    ByVal CostoAn As Decimal,  _
                    ByVal PrezzoAn As Decimal,  _
                    ByVal FasciaPrezzo As Integer,  _
                    ByVal PrezzoFascia As Decimal,  _
                    ByVal AnnoAn As String,  _
                    ByVal StagioneAn As String,  _
                    ByVal IVA As String,  _
                    ByVal IDOperatore As Integer) As ScontrinoDRow
            Dim rowScontrinoDRow As ScontrinoDRow = CType(Me.NewRow,ScontrinoDRow)
            Dim columnValuesArray() As Object = New Object() {IDScontrinoDServer, IDScontrinoDClient, Nothing, IDArticolo, Prezzo, Quantita, Sconto, Deduzione, Importo, TipoAzione, Note, SyncCS, Stato, UserIns, DataIns, UserMod, DataMod, Categoria, Peso, CostoAn, PrezzoAn, FasciaPrezzo, PrezzoFascia, AnnoAn, StagioneAn, IVA, IDOperatore}
            If (Not (parentScontrinoTRowByScontrinoD_ScontrinoT) Is Nothing) Then
                columnValuesArray(2) = parentScontrinoTRowByScontrinoD_ScontrinoT(0)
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
            Me.columnIDScontrinoDClient = MyBase.Columns("IDScontrinoDClient")
            Me.columnIDScontrinoTServer = MyBase.Columns("IDScontrinoTServer")
            Me.columnIDArticolo = MyBase.Columns("IDArticolo")
            Me.columnPrezzo = MyBase.Columns("Prezzo")
            Me.columnQuantita = MyBase.Columns("Quantita")
            Me.columnSconto = MyBase.Columns("Sconto")
            Me.columnDeduzione = MyBase.Columns("Deduzione")
            Me.columnImporto = MyBase.Columns("Importo")
            Me.columnTipoAzione = MyBase.Columns("TipoAzione")
            Me.columnNote = MyBase.Columns("Note")
            Me.columnSyncCS = MyBase.Columns("SyncCS")
            Me.columnStato = MyBase.Columns("Stato")
            Me.columnUserIns = MyBase.Columns("UserIns")
            Me.columnDataIns = MyBase.Columns("DataIns")
            Me.columnUserMod = MyBase.Columns("UserMod")
            Me.columnDataMod = MyBase.Columns("DataMod")
            Me.columnCategoria = MyBase.Columns("Categoria")
            Me.columnPeso = MyBase.Columns("Peso")
            Me.columnCostoAn = MyBase.Columns("CostoAn")
            Me.columnPrezzoAn = MyBase.Columns("PrezzoAn")
            Me.columnFasciaPrezzo = MyBase.Columns("FasciaPrezzo")
            Me.columnPrezzoFascia = MyBase.Columns("PrezzoFascia")
            Me.columnAnnoAn = MyBase.Columns("AnnoAn")
            Me.columnStagioneAn = MyBase.Columns("StagioneAn")
            Me.columnIVA = MyBase.Columns("IVA")
            Me.columnIDOperatore = MyBase.Columns("IDOperatore")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDScontrinoDServer = New Global.System.Data.DataColumn("IDScontrinoDServer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoDServer)
            Me.columnIDScontrinoDClient = New Global.System.Data.DataColumn("IDScontrinoDClient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoDClient)
            Me.columnIDScontrinoTServer = New Global.System.Data.DataColumn("IDScontrinoTServer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoTServer)
            Me.columnIDArticolo = New Global.System.Data.DataColumn("IDArticolo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDArticolo)
            Me.columnPrezzo = New Global.System.Data.DataColumn("Prezzo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzo)
            Me.columnQuantita = New Global.System.Data.DataColumn("Quantita", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQuantita)
            Me.columnSconto = New Global.System.Data.DataColumn("Sconto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSconto)
            Me.columnDeduzione = New Global.System.Data.DataColumn("Deduzione", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDeduzione)
            Me.columnImporto = New Global.System.Data.DataColumn("Importo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImporto)
            Me.columnTipoAzione = New Global.System.Data.DataColumn("TipoAzione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipoAzione)
            Me.columnNote = New Global.System.Data.DataColumn("Note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNote)
            Me.columnSyncCS = New Global.System.Data.DataColumn("SyncCS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSyncCS)
            Me.columnStato = New Global.System.Data.DataColumn("Stato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStato)
            Me.columnUserIns = New Global.System.Data.DataColumn("UserIns", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserIns)
            Me.columnDataIns = New Global.System.Data.DataColumn("DataIns", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataIns)
            Me.columnUserMod = New Global.System.Data.DataColumn("UserMod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserMod)
            Me.columnDataMod = New Global.System.Data.DataColumn("DataMod", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataMod)
            Me.columnCategoria = New Global.System.Data.DataColumn("Categoria", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategoria)
            Me.columnPeso = New Global.System.Data.DataColumn("Peso", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPeso)
            Me.columnCostoAn = New Global.System.Data.DataColumn("CostoAn", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCostoAn)
            Me.columnPrezzoAn = New Global.System.Data.DataColumn("PrezzoAn", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzoAn)
            Me.columnFasciaPrezzo = New Global.System.Data.DataColumn("FasciaPrezzo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFasciaPrezzo)
            Me.columnPrezzoFascia = New Global.System.Data.DataColumn("PrezzoFascia", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezzoFascia)
            Me.columnAnnoAn = New Global.System.Data.DataColumn("AnnoAn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnnoAn)
            Me.columnStagioneAn = New Global.System.Data.DataColumn("StagioneAn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStagioneAn)
            Me.columnIVA = New Global.System.Data.DataColumn("IVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIVA)
            Me.columnIDOperatore = New Global.System.Data.DataColumn("IDOperatore", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDOperatore)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDScontrinoDServer}, true))
            Me.columnIDScontrinoDServer.AllowDBNull = false
            Me.columnIDScontrinoDServer.Unique = true
            Me.columnIDScontrinoTServer.AllowDBNull = false
            Me.columnIDArticolo.AllowDBNull = false
            Me.columnIDArticolo.MaxLength = 50
            Me.columnPrezzo.AllowDBNull = false
            Me.columnQuantita.AllowDBNull = false
            Me.columnSconto.AllowDBNull = false
            Me.columnDeduzione.AllowDBNull = false
            Me.columnImporto.AllowDBNull = false
            Me.columnTipoAzione.AllowDBNull = false
            Me.columnTipoAzione.MaxLength = 5
            Me.columnNote.AllowDBNull = false
            Me.columnNote.MaxLength = 255
            Me.columnSyncCS.AllowDBNull = false
            Me.columnSyncCS.MaxLength = 10
            Me.columnStato.AllowDBNull = false
            Me.columnStato.MaxLength = 5
            Me.columnUserIns.AllowDBNull = false
            Me.columnUserIns.MaxLength = 50
            Me.columnDataIns.AllowDBNull = false
            Me.columnUserMod.MaxLength = 50
            Me.columnCostoAn.AllowDBNull = false
            Me.columnPrezzoAn.AllowDBNull = false
            Me.columnFasciaPrezzo.AllowDBNull = false
            Me.columnPrezzoFascia.AllowDBNull = false
            Me.columnAnnoAn.AllowDBNull = false
            Me.columnAnnoAn.MaxLength = 5
            Me.columnStagioneAn.AllowDBNull = false
            Me.columnStagioneAn.MaxLength = 5
            Me.columnIVA.MaxLength = 50
            Me.columnIDOperatore.AllowDBNull = false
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
            If (Not (Me.ScontrinoDRowChangedEvent) Is Nothing) Then
                RaiseEvent ScontrinoDRowChanged(Me, New ScontrinoDRowChangeEvent(CType(e.Row,ScontrinoDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ScontrinoDRowChangingEvent) Is Nothing) Then
                RaiseEvent ScontrinoDRowChanging(Me, New ScontrinoDRowChangeEvent(CType(e.Row,ScontrinoDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ScontrinoDRowDeletedEvent) Is Nothing) Then
                RaiseEvent ScontrinoDRowDeleted(Me, New ScontrinoDRowChangeEvent(CType(e.Row,ScontrinoDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ScontrinoDRowDeletingEvent) Is Nothing) Then
                RaiseEvent ScontrinoDRowDeleting(Me, New ScontrinoDRowChangeEvent(CType(e.Row,ScontrinoDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveScontrinoDRow(ByVal row As ScontrinoDRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSet1 = New DataSet1()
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
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class ScontrinoT_PromoDataTable
        Inherits Global.System.Data.TypedTableBase(Of ScontrinoT_PromoRow)
        
        Private columnIDScontrinoTServer As Global.System.Data.DataColumn
        
        Private columnTipo As Global.System.Data.DataColumn
        
        Private columnCircuito As Global.System.Data.DataColumn
        
        Private columnCodice As Global.System.Data.DataColumn
        
        Private columnSconto As Global.System.Data.DataColumn
        
        Private columnNote As Global.System.Data.DataColumn
        
        Private columnSyncCS As Global.System.Data.DataColumn
        
        Private columnIDPromo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ScontrinoT_Promo"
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
        Public ReadOnly Property TipoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CircuitoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCircuito
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodiceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodice
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ScontoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSconto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NoteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNote
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SyncCSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSyncCS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDPromoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDPromo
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ScontrinoT_PromoRow
            Get
                Return CType(Me.Rows(index),ScontrinoT_PromoRow)
            End Get
        End Property
        
        Public Event ScontrinoT_PromoRowChanging As ScontrinoT_PromoRowChangeEventHandler
        
        Public Event ScontrinoT_PromoRowChanged As ScontrinoT_PromoRowChangeEventHandler
        
        Public Event ScontrinoT_PromoRowDeleting As ScontrinoT_PromoRowChangeEventHandler
        
        Public Event ScontrinoT_PromoRowDeleted As ScontrinoT_PromoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddScontrinoT_PromoRow(ByVal row As ScontrinoT_PromoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddScontrinoT_PromoRow( _
                    ByVal parentScontrinoTRowByScontrinoT_Promo As ScontrinoTRow,  _
                    ByVal Tipo As String,  _
                    ByVal Circuito As String,  _
                    ByVal Codice As String,  _
                    ByVal Sconto As Decimal,  _
                    ByVal Note As String,  _
                    ByVal SyncCS As String,  _
                    ByVal IDPromo As Integer) As ScontrinoT_PromoRow
            Dim rowScontrinoT_PromoRow As ScontrinoT_PromoRow = CType(Me.NewRow,ScontrinoT_PromoRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Tipo, Circuito, Codice, Sconto, Note, SyncCS, IDPromo}
            If (Not (parentScontrinoTRowByScontrinoT_Promo) Is Nothing) Then
                columnValuesArray(0) = parentScontrinoTRowByScontrinoT_Promo(0)
            End If
            rowScontrinoT_PromoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowScontrinoT_PromoRow)
            Return rowScontrinoT_PromoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIDScontrinoTServerTipoCircuitoCodice(ByVal IDScontrinoTServer As Integer, ByVal Tipo As String, ByVal Circuito As String, ByVal Codice As String) As ScontrinoT_PromoRow
            Return CType(Me.Rows.Find(New Object() {IDScontrinoTServer, Tipo, Circuito, Codice}),ScontrinoT_PromoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ScontrinoT_PromoDataTable = CType(MyBase.Clone,ScontrinoT_PromoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ScontrinoT_PromoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDScontrinoTServer = MyBase.Columns("IDScontrinoTServer")
            Me.columnTipo = MyBase.Columns("Tipo")
            Me.columnCircuito = MyBase.Columns("Circuito")
            Me.columnCodice = MyBase.Columns("Codice")
            Me.columnSconto = MyBase.Columns("Sconto")
            Me.columnNote = MyBase.Columns("Note")
            Me.columnSyncCS = MyBase.Columns("SyncCS")
            Me.columnIDPromo = MyBase.Columns("IDPromo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDScontrinoTServer = New Global.System.Data.DataColumn("IDScontrinoTServer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDScontrinoTServer)
            Me.columnTipo = New Global.System.Data.DataColumn("Tipo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTipo)
            Me.columnCircuito = New Global.System.Data.DataColumn("Circuito", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCircuito)
            Me.columnCodice = New Global.System.Data.DataColumn("Codice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodice)
            Me.columnSconto = New Global.System.Data.DataColumn("Sconto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSconto)
            Me.columnNote = New Global.System.Data.DataColumn("Note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNote)
            Me.columnSyncCS = New Global.System.Data.DataColumn("SyncCS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSyncCS)
            Me.columnIDPromo = New Global.System.Data.DataColumn("IDPromo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDPromo)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDScontrinoTServer, Me.columnTipo, Me.columnCircuito, Me.columnCodice}, true))
            Me.columnIDScontrinoTServer.AllowDBNull = false
            Me.columnTipo.AllowDBNull = false
            Me.columnTipo.MaxLength = 20
            Me.columnCircuito.AllowDBNull = false
            Me.columnCircuito.MaxLength = 20
            Me.columnCodice.AllowDBNull = false
            Me.columnCodice.MaxLength = 50
            Me.columnNote.MaxLength = 250
            Me.columnSyncCS.AllowDBNull = false
            Me.columnSyncCS.MaxLength = 10
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewScontrinoT_PromoRow() As ScontrinoT_PromoRow
            Return CType(Me.NewRow,ScontrinoT_PromoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ScontrinoT_PromoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ScontrinoT_PromoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ScontrinoT_PromoRowChangedEvent) Is Nothing) Then
                RaiseEvent ScontrinoT_PromoRowChanged(Me, New ScontrinoT_PromoRowChangeEvent(CType(e.Row,ScontrinoT_PromoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ScontrinoT_PromoRowChangingEvent) Is Nothing) Then
                RaiseEvent ScontrinoT_PromoRowChanging(Me, New ScontrinoT_PromoRowChangeEvent(CType(e.Row,ScontrinoT_PromoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ScontrinoT_PromoRowDeletedEvent) Is Nothing) Then
                RaiseEvent ScontrinoT_PromoRowDeleted(Me, New ScontrinoT_PromoRowChangeEvent(CType(e.Row,ScontrinoT_PromoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ScontrinoT_PromoRowDeletingEvent) Is Nothing) Then
                RaiseEvent ScontrinoT_PromoRowDeleting(Me, New ScontrinoT_PromoRowChangeEvent(CType(e.Row,ScontrinoT_PromoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveScontrinoT_PromoRow(ByVal row As ScontrinoT_PromoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSet1 = New DataSet1()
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
            attribute2.FixedValue = "ScontrinoT_PromoDataTable"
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
    Public Class ScontrinoTRow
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
        Public Property NumeroScontrinoCassa() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.NumeroScontrinoCassaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NumeroScontrinoCassa' nella tabella 'ScontrinoT' è D"& _ 
                            "BNull.", e)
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
        Public Property Sconto() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.ScontoColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.ScontoColumn) = value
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
        Public Property UserIns() As String
            Get
                Return CType(Me(Me.tableScontrinoT.UserInsColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT.UserInsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataIns() As Date
            Get
                Return CType(Me(Me.tableScontrinoT.DataInsColumn),Date)
            End Get
            Set
                Me(Me.tableScontrinoT.DataInsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserMod() As String
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.UserModColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UserMod' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.UserModColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMod() As Date
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.DataModColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DataMod' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.DataModColumn) = value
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
        Public Property Anno() As String
            Get
                Return CType(Me(Me.tableScontrinoT.AnnoColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT.AnnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Stagione() As String
            Get
                Return CType(Me(Me.tableScontrinoT.StagioneColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT.StagioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCliente() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT.IDClienteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IDCliente' nella tabella 'ScontrinoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT.IDClienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VersatoCONT() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.VersatoCONTColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.VersatoCONTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VersatoPOS() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.VersatoPOSColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.VersatoPOSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VersatoCARTA() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.VersatoCARTAColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.VersatoCARTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VersatoASSEGNI() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.VersatoASSEGNIColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.VersatoASSEGNIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VersatoALTRO() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoT.VersatoALTROColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoT.VersatoALTROColumn) = value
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
        Public Function IsUserModNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.UserModColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUserModNull()
            Me(Me.tableScontrinoT.UserModColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataModNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.DataModColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataModNull()
            Me(Me.tableScontrinoT.DataModColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDClienteNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT.IDClienteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDClienteNull()
            Me(Me.tableScontrinoT.IDClienteColumn) = Global.System.Convert.DBNull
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
            If (Me.Table.ChildRelations("ScontrinoD_ScontrinoT") Is Nothing) Then
                Return New ScontrinoDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ScontrinoD_ScontrinoT")),ScontrinoDRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetScontrinoT_PromoRows() As ScontrinoT_PromoRow()
            If (Me.Table.ChildRelations("ScontrinoT_Promo") Is Nothing) Then
                Return New ScontrinoT_PromoRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ScontrinoT_Promo")),ScontrinoT_PromoRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ScontrinoDRow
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
        Public Property IDScontrinoDClient() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoD.IDScontrinoDClientColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IDScontrinoDClient' nella tabella 'ScontrinoD' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoD.IDScontrinoDClientColumn) = value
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
                Return CType(Me(Me.tableScontrinoD.QuantitaColumn),Decimal)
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
        Public Property Deduzione() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoD.DeduzioneColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoD.DeduzioneColumn) = value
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
        Public Property Note() As String
            Get
                Return CType(Me(Me.tableScontrinoD.NoteColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.NoteColumn) = value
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
        Public Property UserIns() As String
            Get
                Return CType(Me(Me.tableScontrinoD.UserInsColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.UserInsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataIns() As Date
            Get
                Return CType(Me(Me.tableScontrinoD.DataInsColumn),Date)
            End Get
            Set
                Me(Me.tableScontrinoD.DataInsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserMod() As String
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoD.UserModColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UserMod' nella tabella 'ScontrinoD' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoD.UserModColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataMod() As Date
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoD.DataModColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DataMod' nella tabella 'ScontrinoD' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoD.DataModColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Categoria() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoD.CategoriaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Categoria' nella tabella 'ScontrinoD' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoD.CategoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Peso() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoD.PesoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Peso' nella tabella 'ScontrinoD' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoD.PesoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CostoAn() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoD.CostoAnColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoD.CostoAnColumn) = value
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
        Public Property FasciaPrezzo() As Integer
            Get
                Return CType(Me(Me.tableScontrinoD.FasciaPrezzoColumn),Integer)
            End Get
            Set
                Me(Me.tableScontrinoD.FasciaPrezzoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrezzoFascia() As Decimal
            Get
                Return CType(Me(Me.tableScontrinoD.PrezzoFasciaColumn),Decimal)
            End Get
            Set
                Me(Me.tableScontrinoD.PrezzoFasciaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AnnoAn() As String
            Get
                Return CType(Me(Me.tableScontrinoD.AnnoAnColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.AnnoAnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StagioneAn() As String
            Get
                Return CType(Me(Me.tableScontrinoD.StagioneAnColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoD.StagioneAnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoD.IVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IVA' nella tabella 'ScontrinoD' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoD.IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDOperatore() As Integer
            Get
                Return CType(Me(Me.tableScontrinoD.IDOperatoreColumn),Integer)
            End Get
            Set
                Me(Me.tableScontrinoD.IDOperatoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScontrinoTRow() As ScontrinoTRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ScontrinoD_ScontrinoT")),ScontrinoTRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("ScontrinoD_ScontrinoT"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDScontrinoDClientNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoD.IDScontrinoDClientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDScontrinoDClientNull()
            Me(Me.tableScontrinoD.IDScontrinoDClientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUserModNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoD.UserModColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUserModNull()
            Me(Me.tableScontrinoD.UserModColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDataModNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoD.DataModColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDataModNull()
            Me(Me.tableScontrinoD.DataModColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoriaNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoD.CategoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoriaNull()
            Me(Me.tableScontrinoD.CategoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPesoNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoD.PesoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPesoNull()
            Me(Me.tableScontrinoD.PesoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVANull() As Boolean
            Return Me.IsNull(Me.tableScontrinoD.IVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVANull()
            Me(Me.tableScontrinoD.IVAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class ScontrinoT_PromoRow
        Inherits Global.System.Data.DataRow
        
        Private tableScontrinoT_Promo As ScontrinoT_PromoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableScontrinoT_Promo = CType(Me.Table,ScontrinoT_PromoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDScontrinoTServer() As Integer
            Get
                Return CType(Me(Me.tableScontrinoT_Promo.IDScontrinoTServerColumn),Integer)
            End Get
            Set
                Me(Me.tableScontrinoT_Promo.IDScontrinoTServerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tipo() As String
            Get
                Return CType(Me(Me.tableScontrinoT_Promo.TipoColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT_Promo.TipoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Circuito() As String
            Get
                Return CType(Me(Me.tableScontrinoT_Promo.CircuitoColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT_Promo.CircuitoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Codice() As String
            Get
                Return CType(Me(Me.tableScontrinoT_Promo.CodiceColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT_Promo.CodiceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sconto() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT_Promo.ScontoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Sconto' nella tabella 'ScontrinoT_Promo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT_Promo.ScontoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Note() As String
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT_Promo.NoteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Note' nella tabella 'ScontrinoT_Promo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT_Promo.NoteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SyncCS() As String
            Get
                Return CType(Me(Me.tableScontrinoT_Promo.SyncCSColumn),String)
            End Get
            Set
                Me(Me.tableScontrinoT_Promo.SyncCSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDPromo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableScontrinoT_Promo.IDPromoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IDPromo' nella tabella 'ScontrinoT_Promo' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableScontrinoT_Promo.IDPromoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScontrinoTRow() As ScontrinoTRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ScontrinoT_Promo")),ScontrinoTRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("ScontrinoT_Promo"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsScontoNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT_Promo.ScontoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetScontoNull()
            Me(Me.tableScontrinoT_Promo.ScontoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoteNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT_Promo.NoteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoteNull()
            Me(Me.tableScontrinoT_Promo.NoteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDPromoNull() As Boolean
            Return Me.IsNull(Me.tableScontrinoT_Promo.IDPromoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDPromoNull()
            Me(Me.tableScontrinoT_Promo.IDPromoColumn) = Global.System.Convert.DBNull
        End Sub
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
    Public Class ScontrinoT_PromoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ScontrinoT_PromoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As ScontrinoT_PromoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As ScontrinoT_PromoRow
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
