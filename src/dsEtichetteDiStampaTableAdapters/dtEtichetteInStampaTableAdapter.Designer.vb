Option Strict Off
Option Explicit On

Namespace dsEtichetteDiStampaTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dtEtichetteInStampaTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SelectCommand() As Global.System.Data.SqlClient.SqlCommand()
            Get
                Return Me.CommandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "dtEtichetteInStampa"
            tableMapping.ColumnMappings.Add("Articolo", "Articolo")
            tableMapping.ColumnMappings.Add("Taglia", "Taglia")
            tableMapping.ColumnMappings.Add("Colore", "Colore")
            tableMapping.ColumnMappings.Add("Descrizione", "Descrizione")
            tableMapping.ColumnMappings.Add("Quantita", "Quantita")
            tableMapping.ColumnMappings.Add("Stampata", "Stampata")
            tableMapping.ColumnMappings.Add("NumDoc", "NumDoc")
            tableMapping.ColumnMappings.Add("DataDoc", "DataDoc")
            tableMapping.ColumnMappings.Add("IDArticolo", "IDArticolo")
            tableMapping.ColumnMappings.Add("IDRiga", "IDRiga")
            tableMapping.ColumnMappings.Add("IDT", "IDT")
            tableMapping.ColumnMappings.Add("Prezzo", "Prezzo")
            tableMapping.ColumnMappings.Add("Sconto", "Sconto")
            tableMapping.ColumnMappings.Add("PrezzoScontato", "PrezzoScontato")
            tableMapping.ColumnMappings.Add("seqCl", "seqCl")
            tableMapping.ColumnMappings.Add("seqTg", "seqTg")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.DorvoRio.My.MySettings.Default.cnnDbNegozi
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT OrdineT.NumOrd as NumDoc, OrdineT.DataOrd as DataDoc, OrdineD.IdOrdineT a"& _ 
                "s IDT, OrdineD.IdOrdineD as IDRiga, Articolo.IDArticolo, Articolo.Articolo, COAL"& _ 
                "ESCE(tblTaglia.Descrizione,Articolo.Taglia) AS Taglia,COALESCE(tblColore.descriz"& _ 
                "ione, Articolo.Colore) AS Colore, Articolo.Descrizione, Articolo.Prezzo, OrdineD"& _ 
                ".Quantita, SUM(coalesce(TrackPrint.Qta,0)) AS Stampata, coalesce(modifiche.Scont"& _ 
                "o,0) as Sconto, coalesce(modifiche.PrezzoOriginale,0) as PrezzoScontato , COALES"& _ 
                "CE(tblColore.Sequenza, 0) AS seqCl, COALESCE(tblTaglia.Sequenza, 0) AS seqTg FRO"& _ 
                "M Articolo LEFT JOIN (select IDArticolo, PrezzoOriginale, Sconto from [ModificaP"& _ 
                "rezzi] inner join (SELECT Max([ID]) as myID FROM [dbo].[ModificaPrezzi] group by"& _ 
                " IDArticolo) as mYID on myid.myID=ModificaPrezzi.id) as modifiche ON Modifiche.I"& _ 
                "DArticolo=Articolo.IDArticolo INNER JOIN OrdineD ON Articolo.IDArticolo = Ordine"& _ 
                "D.IDArticolo INNER JOIN OrdineT ON OrdineD.IDOrdineT = OrdineT.IDOrdineT LEFT JO"& _ 
                "IN TrackPrint ON OrdineD.IDordineD = TrackPrint.IDRiga LEFT OUTER JOIN tblTaglia"& _ 
                " ON Articolo.Taglia = tblTaglia.Codice LEFT OUTER JOIN tblColore ON Articolo.Col"& _ 
                "ore = tblColore.Codice WHERE ((TrackPrint.Origine = N'ORD' OR TrackPrint.Origine"& _ 
                " IS NULL)) AND OrdineT.IDOrdineT IN (-1) GROUP BY OrdineT.NumOrd, OrdineT.DataOr"& _ 
                "d, OrdineD.IdOrdineT, OrdineD.IdOrdineD, Articolo.IDArticolo, Articolo.Articolo,"& _ 
                " Articolo.Prezzo, COALESCE(tblTaglia.Descrizione,Articolo.Taglia), COALESCE(tblC"& _ 
                "olore.Descrizione, Articolo.Colore), Articolo.Descrizione, OrdineD.Quantita, Ord"& _ 
                "ineD.IDOrdineD,coalesce(modifiche.Sconto,0), coalesce(modifiche.PrezzoOriginale,"& _ 
                "0) , COALESCE(tblColore.Sequenza, 0), COALESCE(tblTaglia.Sequenza, 0) ORDER BY A"& _ 
                "rticolo, seqCl, Colore, seqTg, Taglia"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As dsEtichetteDiStampa.dtEtichetteInStampaDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
    End Class
End Namespace
