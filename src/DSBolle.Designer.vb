Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DSBolle"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DSBolle
    Inherits Global.System.Data.DataSet
    
    Private tableTrasferimentoT As TrasferimentoTDataTable
    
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TrasferimentoT() As TrasferimentoTDataTable
        Get
            Return Me.tableTrasferimentoT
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DSBolle = CType(MyBase.Clone,DSBolle)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTrasferimentoT = CType(MyBase.Tables("TrasferimentoT"),TrasferimentoTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTrasferimentoT) Is Nothing) Then
                Me.tableTrasferimentoT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DSBolle"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSBolle.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTrasferimentoT = New TrasferimentoTDataTable()
        MyBase.Tables.Add(Me.tableTrasferimentoT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TrasferimentoTDataTable
        Inherits Global.System.Data.TypedTableBase(Of TrasferimentoTRow)
        
        Private columnIDTrasferimentoTServer As Global.System.Data.DataColumn
        
        Private columnIDNegozio As Global.System.Data.DataColumn
        
        Private columnNumeroTrasferimentoNegozio As Global.System.Data.DataColumn
        
        Private columnDataTrasferimentoNegozio As Global.System.Data.DataColumn
        
        Private columnDescrizioneMittente As Global.System.Data.DataColumn
        
        Private columnRagSocialeDestinatario As Global.System.Data.DataColumn
        
        Private columnIDNegozioDestinazione As Global.System.Data.DataColumn
        
        Private columnDescrizioneDestinazione As Global.System.Data.DataColumn
        
        Private columnNote As Global.System.Data.DataColumn
        
        Private columnSyncCS As Global.System.Data.DataColumn
        
        Private columnImporto As Global.System.Data.DataColumn
        
        Private columnCapi As Global.System.Data.DataColumn
        
        Private columnCittaMittente As Global.System.Data.DataColumn
        
        Private columnCittaDestinazione As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TrasferimentoT"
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
        Public ReadOnly Property IDTrasferimentoTServerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTrasferimentoTServer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDNegozioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDNegozio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NumeroTrasferimentoNegozioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumeroTrasferimentoNegozio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DataTrasferimentoNegozioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDataTrasferimentoNegozio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneMittenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizioneMittente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RagSocialeDestinatarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRagSocialeDestinatario
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDNegozioDestinazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDNegozioDestinazione
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescrizioneDestinazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescrizioneDestinazione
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
        Public ReadOnly Property ImportoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImporto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CapiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCapi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CittaMittenteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCittaMittente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CittaDestinazioneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCittaDestinazione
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TrasferimentoTRow
            Get
                Return CType(Me.Rows(index),TrasferimentoTRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTrasferimentoTRow(ByVal row As TrasferimentoTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIDTrasferimentoTServer(ByVal IDTrasferimentoTServer As Integer) As TrasferimentoTRow
            Return CType(Me.Rows.Find(New Object() {IDTrasferimentoTServer}),TrasferimentoTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TrasferimentoTDataTable = CType(MyBase.Clone,TrasferimentoTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TrasferimentoTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDTrasferimentoTServer = MyBase.Columns("IDTrasferimentoTServer")
            Me.columnIDNegozio = MyBase.Columns("IDNegozio")
            Me.columnNumeroTrasferimentoNegozio = MyBase.Columns("NumeroTrasferimentoNegozio")
            Me.columnDataTrasferimentoNegozio = MyBase.Columns("DataTrasferimentoNegozio")
            Me.columnDescrizioneMittente = MyBase.Columns("DescrizioneMittente")
            Me.columnRagSocialeDestinatario = MyBase.Columns("RagSocialeDestinatario")
            Me.columnIDNegozioDestinazione = MyBase.Columns("IDNegozioDestinazione")
            Me.columnDescrizioneDestinazione = MyBase.Columns("DescrizioneDestinazione")
            Me.columnNote = MyBase.Columns("Note")
            Me.columnSyncCS = MyBase.Columns("SyncCS")
            Me.columnImporto = MyBase.Columns("Importo")
            Me.columnCapi = MyBase.Columns("Capi")
            Me.columnCittaMittente = MyBase.Columns("CittaMittente")
            Me.columnCittaDestinazione = MyBase.Columns("CittaDestinazione")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDTrasferimentoTServer = New Global.System.Data.DataColumn("IDTrasferimentoTServer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTrasferimentoTServer)
            Me.columnIDNegozio = New Global.System.Data.DataColumn("IDNegozio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDNegozio)
            Me.columnNumeroTrasferimentoNegozio = New Global.System.Data.DataColumn("NumeroTrasferimentoNegozio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroTrasferimentoNegozio)
            Me.columnDataTrasferimentoNegozio = New Global.System.Data.DataColumn("DataTrasferimentoNegozio", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDataTrasferimentoNegozio)
            Me.columnDescrizioneMittente = New Global.System.Data.DataColumn("DescrizioneMittente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizioneMittente)
            Me.columnRagSocialeDestinatario = New Global.System.Data.DataColumn("RagSocialeDestinatario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRagSocialeDestinatario)
            Me.columnIDNegozioDestinazione = New Global.System.Data.DataColumn("IDNegozioDestinazione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDNegozioDestinazione)
            Me.columnDescrizioneDestinazione = New Global.System.Data.DataColumn("DescrizioneDestinazione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescrizioneDestinazione)
            Me.columnNote = New Global.System.Data.DataColumn("Note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNote)
            Me.columnSyncCS = New Global.System.Data.DataColumn("SyncCS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSyncCS)
            Me.columnImporto = New Global.System.Data.DataColumn("Importo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImporto)
            Me.columnCapi = New Global.System.Data.DataColumn("Capi", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCapi)
            Me.columnCittaMittente = New Global.System.Data.DataColumn("CittaMittente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCittaMittente)
            Me.columnCittaDestinazione = New Global.System.Data.DataColumn("CittaDestinazione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCittaDestinazione)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDTrasferimentoTServer}, true))
            Me.columnIDTrasferimentoTServer.AllowDBNull = false
            Me.columnIDTrasferimentoTServer.Unique = true
            Me.columnIDNegozio.MaxLength = 10
            Me.columnNumeroTrasferimentoNegozio.MaxLength = 10
            Me.columnDescrizioneMittente.MaxLength = 150
            Me.columnRagSocialeDestinatario.MaxLength = 255
            Me.columnIDNegozioDestinazione.MaxLength = 10
            Me.columnDescrizioneDestinazione.MaxLength = 150
            Me.columnNote.MaxLength = 250
            Me.columnSyncCS.MaxLength = 10
            Me.columnImporto.ReadOnly = true
            Me.columnCapi.ReadOnly = true
            Me.columnCittaMittente.MaxLength = 50
            Me.columnCittaDestinazione.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTrasferimentoTRow() As TrasferimentoTRow
            Return CType(Me.NewRow,TrasferimentoTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TrasferimentoTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TrasferimentoTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTrasferimentoTRow(ByVal row As TrasferimentoTRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TrasferimentoTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTrasferimentoT As TrasferimentoTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTrasferimentoT = CType(Me.Table,TrasferimentoTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTrasferimentoTServer() As Integer
            Get
                Return CType(Me(Me.tableTrasferimentoT.IDTrasferimentoTServerColumn),Integer)
            End Get
            Set
                Me(Me.tableTrasferimentoT.IDTrasferimentoTServerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDNegozio() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.IDNegozioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IDNegozio' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.IDNegozioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NumeroTrasferimentoNegozio() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.NumeroTrasferimentoNegozioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NumeroTrasferimentoNegozio' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.NumeroTrasferimentoNegozioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DataTrasferimentoNegozio() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.DataTrasferimentoNegozioColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DataTrasferimentoNegozio' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.DataTrasferimentoNegozioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescrizioneMittente() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.DescrizioneMittenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DescrizioneMittente' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.DescrizioneMittenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RagSocialeDestinatario() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.RagSocialeDestinatarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RagSocialeDestinatario' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.RagSocialeDestinatarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDNegozioDestinazione() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.IDNegozioDestinazioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IDNegozioDestinazione' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.IDNegozioDestinazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DescrizioneDestinazione() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.DescrizioneDestinazioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DescrizioneDestinazione' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.DescrizioneDestinazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Note() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.NoteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Note' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.NoteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SyncCS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.SyncCSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SyncCS' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.SyncCSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Importo() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.ImportoColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Importo' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.ImportoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Capi() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.CapiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Capi' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.CapiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CittaMittente() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.CittaMittenteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CittaMittente' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.CittaMittenteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CittaDestinazione() As String
            Get
                Try 
                    Return CType(Me(Me.tableTrasferimentoT.CittaDestinazioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CittaDestinazione' nella tabella 'TrasferimentoT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTrasferimentoT.CittaDestinazioneColumn) = value
            End Set
        End Property
    End Class
    
End Class
