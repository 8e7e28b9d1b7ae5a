Option Strict Off
Option Explicit On

Namespace DSScontriniTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSD"& _ 
        "esigner, Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class ScontrinoTTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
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
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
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
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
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
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "ScontrinoT"
            tableMapping.ColumnMappings.Add("IDScontrinoTServer", "IDScontrinoTServer")
            tableMapping.ColumnMappings.Add("IDScontrinoTClient", "IDScontrinoTClient")
            tableMapping.ColumnMappings.Add("NumeroScontrinoCassa", "NumeroScontrinoCassa")
            tableMapping.ColumnMappings.Add("NumeroCassa", "NumeroCassa")
            tableMapping.ColumnMappings.Add("Data", "Data")
            tableMapping.ColumnMappings.Add("Deduzione", "Deduzione")
            tableMapping.ColumnMappings.Add("Totale", "Totale")
            tableMapping.ColumnMappings.Add("TipoPagamento", "TipoPagamento")
            tableMapping.ColumnMappings.Add("Stato", "Stato")
            tableMapping.ColumnMappings.Add("CodiceCard", "CodiceCard")
            tableMapping.ColumnMappings.Add("FasciaPrezzo", "FasciaPrezzo")
            tableMapping.ColumnMappings.Add("SyncCS", "SyncCS")
            tableMapping.ColumnMappings.Add("Citta", "Citta")
            tableMapping.ColumnMappings.Add("Commesso", "Commesso")
            tableMapping.ColumnMappings.Add("IDNegozio", "IDNegozio")
            tableMapping.ColumnMappings.Add("IDOperatore", "IDOperatore")
            tableMapping.ColumnMappings.Add("Sconto", "Sconto")
            tableMapping.ColumnMappings.Add("TotaleVersato", "TotaleVersato")
            tableMapping.ColumnMappings.Add("Resto", "Resto")
            tableMapping.ColumnMappings.Add("Capi", "Capi")
            tableMapping.ColumnMappings.Add("Negozio", "Negozio")
            tableMapping.ColumnMappings.Add("Note", "Note")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection
            Me._connection.ConnectionString = Global.DorvoRio.My.MySettings.Default.cnnDbNegozi
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(5) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT     ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT"& _ 
                ".IDNegozio, ScontrinoT.IDOperatore, ScontrinoT.NumeroScontrinoCassa, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.NumeroCassa, ScontrinoT.Da"& _ 
                "ta, ScontrinoT.Sconto, ScontrinoT.Deduzione, ScontrinoT.Totale, ScontrinoT.Tota"& _ 
                "leVersato, ScontrinoT.Resto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.TipoPagamento, ScontrinoT.Stato, Scontri"& _ 
                "noT.CodiceCard, ScontrinoT.FasciaPrezzo, ScontrinoT.SyncCS, Negozio.Citta, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"     "& _ 
                "                 Operatore.Commesso, derivedtbl_1.Capi, Negozio.Descrizione AS Negoz"& _ 
                "io, ScontrinoT.Note"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         ScontrinoT INNER J"& _ 
                "OIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                          (SELECT     TOP (100) PERCENT IDScontrinoTServer, SUM(CASE WHEN "& _ 
                "[TipoAzione] <> 'RES' THEN [Quantita] ELSE [Quantita] * - 1 END) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                  "& _ 
                "                                 AS Capi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        "& _ 
                "                    FROM          ScontrinoD"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             "& _ 
                "               GROUP BY IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "                     ORDER BY IDScontrinoTServer) AS derivedtbl_1 ON ScontrinoT."& _ 
                "IDScontrinoTServer = derivedtbl_1.IDScontrinoTServer LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"           "& _ 
                "           Negozio ON ScontrinoT.IDNegozio = Negozio.IDNegozio LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "               Operatore ON ScontrinoT.IDOperatore = Operatore.IDOperatore AN"& _ 
                "D ScontrinoT.IDNegozio = Operatore.IDNegozio"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (S"& _ 
                "contrinoT.Stato <> N'EL') AND (ScontrinoT.Stato <> N'CH_EL') AND (ScontrinoT.Stato"& _ 
                " <> N'AN') AND (ScontrinoT.Stato <> N'CH_AN')"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY "& _ 
                "ScontrinoT.Data DESC, ScontrinoT.IDScontrinoTClient DESC"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT     ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT"& _ 
                ".IDNegozio, ScontrinoT.IDOperatore, ScontrinoT.NumeroScontrinoCassa, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.NumeroCassa, ScontrinoT.Da"& _ 
                "ta, ScontrinoT.Sconto, ScontrinoT.Deduzione, ScontrinoT.Totale, ScontrinoT.Tota"& _ 
                "leVersato, ScontrinoT.Resto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.TipoPagamento, ScontrinoT.Stato, Scontri"& _ 
                "noT.CodiceCard, ScontrinoT.FasciaPrezzo, ScontrinoT.SyncCS, Negozio.Citta, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"     "& _ 
                "                 Operatore.Commesso, derivedtbl_1.Capi, Negozio.Descrizione AS Negoz"& _ 
                "io, ScontrinoT.Note"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         ScontrinoT INNER J"& _ 
                "OIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                          (SELECT     TOP (100) PERCENT IDScontrinoTServer, SUM(CASE WHEN "& _ 
                "[TipoAzione] <> 'RES' THEN [Quantita] ELSE [Quantita] * - 1 END) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                  "& _ 
                "                                 AS Capi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        "& _ 
                "                    FROM          ScontrinoD"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             "& _ 
                "               GROUP BY IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "                     ORDER BY IDScontrinoTServer) AS derivedtbl_1 ON ScontrinoT."& _ 
                "IDScontrinoTServer = derivedtbl_1.IDScontrinoTServer LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"           "& _ 
                "           Negozio ON ScontrinoT.IDNegozio = Negozio.IDNegozio LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "               Operatore ON ScontrinoT.IDOperatore = Operatore.IDOperatore AN"& _ 
                "D ScontrinoT.IDNegozio = Operatore.IDNegozio"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (S"& _ 
                "contrinoT.Stato <> N'EL') AND (ScontrinoT.Stato <> N'CH_EL') AND (ScontrinoT.Data"& _ 
                " = @Data) AND (ScontrinoT.Stato <> N'AN') AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             "& _ 
                "         (ScontrinoT.Stato <> N'CH_AN')"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY ScontrinoT.ID"& _ 
                "ScontrinoTClient DESC"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Data", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Data", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "SELECT     ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT"& _ 
                ".IDNegozio, ScontrinoT.IDOperatore, ScontrinoT.NumeroScontrinoCassa, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.NumeroCassa, ScontrinoT.Da"& _ 
                "ta, ScontrinoT.Sconto, ScontrinoT.Deduzione, ScontrinoT.Totale, ScontrinoT.Tota"& _ 
                "leVersato, ScontrinoT.Resto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.TipoPagamento, ScontrinoT.Stato, Scontri"& _ 
                "noT.CodiceCard, ScontrinoT.FasciaPrezzo, ScontrinoT.SyncCS, Negozio.Citta, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"     "& _ 
                "                 Operatore.Commesso, derivedtbl_1.Capi, Negozio.Descrizione AS Negoz"& _ 
                "io, ScontrinoT.Note"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         ScontrinoT INNER J"& _ 
                "OIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                          (SELECT     TOP (100) PERCENT IDScontrinoTServer, SUM(CASE WHEN "& _ 
                "[TipoAzione] <> 'RES' THEN [Quantita] ELSE [Quantita] * - 1 END) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                  "& _ 
                "                                 AS Capi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        "& _ 
                "                    FROM          ScontrinoD"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             "& _ 
                "               GROUP BY IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "                     ORDER BY IDScontrinoTServer) AS derivedtbl_1 ON ScontrinoT."& _ 
                "IDScontrinoTServer = derivedtbl_1.IDScontrinoTServer LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"           "& _ 
                "           Negozio ON ScontrinoT.IDNegozio = Negozio.IDNegozio LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "               Operatore ON ScontrinoT.IDOperatore = Operatore.IDOperatore AN"& _ 
                "D ScontrinoT.IDNegozio = Operatore.IDNegozio"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (S"& _ 
                "contrinoT.Stato <> N'EL') AND (ScontrinoT.Stato <> N'CH_EL') AND (ScontrinoT.Data"& _ 
                " = @Data) AND (ScontrinoT.IDNegozio = @IDNegozio) AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             "& _ 
                "         (ScontrinoT.Stato <> N'AN') AND (ScontrinoT.Stato <> N'CH_AN')"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY ScontrinoT.ID"& _ 
                "ScontrinoTClient DESC"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Data", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Data", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozio", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(3) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(3).Connection = Me.Connection
            Me._commandCollection(3).CommandText = "SELECT     ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT"& _ 
                ".IDNegozio, ScontrinoT.IDOperatore, ScontrinoT.NumeroScontrinoCassa, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.NumeroCassa, ScontrinoT.Da"& _ 
                "ta, ScontrinoT.Sconto, ScontrinoT.Deduzione, ScontrinoT.Totale, ScontrinoT.Tota"& _ 
                "leVersato, ScontrinoT.Resto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.TipoPagamento, ScontrinoT.Stato, Scontri"& _ 
                "noT.CodiceCard, ScontrinoT.FasciaPrezzo, ScontrinoT.SyncCS, Negozio.Citta, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"     "& _ 
                "                 Operatore.Commesso, derivedtbl_1.Capi, Negozio.Descrizione AS Negoz"& _ 
                "io, ScontrinoT.Note"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         ScontrinoT INNER J"& _ 
                "OIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                          (SELECT     TOP (100) PERCENT IDScontrinoTServer, SUM(CASE WHEN "& _ 
                "[TipoAzione] <> 'RES' THEN [Quantita] ELSE [Quantita] * - 1 END) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                  "& _ 
                "                                 AS Capi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        "& _ 
                "                    FROM          ScontrinoD"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             "& _ 
                "               GROUP BY IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "                     ORDER BY IDScontrinoTServer) AS derivedtbl_1 ON ScontrinoT."& _ 
                "IDScontrinoTServer = derivedtbl_1.IDScontrinoTServer LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"           "& _ 
                "           Negozio ON ScontrinoT.IDNegozio = Negozio.IDNegozio LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "               Operatore ON ScontrinoT.IDOperatore = Operatore.IDOperatore AN"& _ 
                "D ScontrinoT.IDNegozio = Operatore.IDNegozio"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (S"& _ 
                "contrinoT.Stato <> N'EL') AND (ScontrinoT.Stato <> N'CH_EL') AND (ScontrinoT.Stat"& _ 
                "o <> N'AN') AND (ScontrinoT.Stato <> N'CH_AN') AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "               (ScontrinoT.Data = @Data) AND (ScontrinoT.IDNegozio = @IDNegoz"& _ 
                "io) AND (ScontrinoT.NumeroCassa = @NumeroCassa)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER "& _ 
                "BY ScontrinoT.IDScontrinoTClient DESC"
            Me._commandCollection(3).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Data", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Data", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozio", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumeroCassa", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroCassa", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(4) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(4).Connection = Me.Connection
            Me._commandCollection(4).CommandText = "SELECT     ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT"& _ 
                ".IDNegozio, ScontrinoT.IDOperatore, ScontrinoT.NumeroScontrinoCassa, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.NumeroCassa, ScontrinoT.Da"& _ 
                "ta, ScontrinoT.Sconto, ScontrinoT.Deduzione, ScontrinoT.Totale, ScontrinoT.Tota"& _ 
                "leVersato, ScontrinoT.Resto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.TipoPagamento, ScontrinoT.Stato, Scontri"& _ 
                "noT.CodiceCard, ScontrinoT.FasciaPrezzo, ScontrinoT.SyncCS, Negozio.Citta, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"     "& _ 
                "                 Operatore.Commesso, derivedtbl_1.Capi, Negozio.Descrizione AS Negoz"& _ 
                "io, ScontrinoT.Note"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         ScontrinoT INNER J"& _ 
                "OIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                          (SELECT     TOP (100) PERCENT IDScontrinoTServer, SUM(CASE WHEN "& _ 
                "[TipoAzione] <> 'RES' THEN [Quantita] ELSE [Quantita] * - 1 END) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                  "& _ 
                "                                 AS Capi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        "& _ 
                "                    FROM          ScontrinoD"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             "& _ 
                "               GROUP BY IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "                     ORDER BY IDScontrinoTServer) AS derivedtbl_1 ON ScontrinoT."& _ 
                "IDScontrinoTServer = derivedtbl_1.IDScontrinoTServer LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"           "& _ 
                "           Negozio ON ScontrinoT.IDNegozio = Negozio.IDNegozio LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "               Operatore ON ScontrinoT.IDOperatore = Operatore.IDOperatore AN"& _ 
                "D ScontrinoT.IDNegozio = Operatore.IDNegozio"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (S"& _ 
                "contrinoT.Stato <> N'EL') AND (ScontrinoT.Stato <> N'CH_EL') AND (ScontrinoT.IDNe"& _ 
                "gozio = @IDNegozio) AND (ScontrinoT.Stato <> N'AN') AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                 "& _ 
                "     (ScontrinoT.Stato <> N'CH_AN')"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY ScontrinoT."& _ 
                "Data DESC, ScontrinoT.IDScontrinoTClient DESC"
            Me._commandCollection(4).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(4).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozio", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(5) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(5).Connection = Me.Connection
            Me._commandCollection(5).CommandText = "SELECT     ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, ScontrinoT"& _ 
                ".IDNegozio, ScontrinoT.IDOperatore, ScontrinoT.NumeroScontrinoCassa, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.NumeroCassa, ScontrinoT.Da"& _ 
                "ta, ScontrinoT.Sconto, ScontrinoT.Deduzione, ScontrinoT.Totale, ScontrinoT.Tota"& _ 
                "leVersato, ScontrinoT.Resto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT.TipoPagamento, ScontrinoT.Stato, Scontri"& _ 
                "noT.CodiceCard, ScontrinoT.FasciaPrezzo, ScontrinoT.SyncCS, Negozio.Citta, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"     "& _ 
                "                 Operatore.Commesso, derivedtbl_1.Capi, Negozio.Descrizione AS Negoz"& _ 
                "io, ScontrinoT.Note"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         ScontrinoT INNER J"& _ 
                "OIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                          (SELECT     TOP (100) PERCENT IDScontrinoTServer, SUM(CASE WHEN "& _ 
                "[TipoAzione] <> 'RES' THEN [Quantita] ELSE [Quantita] * - 1 END) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                  "& _ 
                "                                 AS Capi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"        "& _ 
                "                    FROM          ScontrinoD"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             "& _ 
                "               GROUP BY IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "                     ORDER BY IDScontrinoTServer) AS derivedtbl_1 ON ScontrinoT."& _ 
                "IDScontrinoTServer = derivedtbl_1.IDScontrinoTServer LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"           "& _ 
                "           Negozio ON ScontrinoT.IDNegozio = Negozio.IDNegozio LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "               Operatore ON ScontrinoT.IDOperatore = Operatore.IDOperatore AN"& _ 
                "D ScontrinoT.IDNegozio = Operatore.IDNegozio"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (S"& _ 
                "contrinoT.Stato <> N'EL') AND (ScontrinoT.Stato <> N'CH_EL') AND (ScontrinoT.Stat"& _ 
                "o <> N'AN') AND (ScontrinoT.Stato <> N'CH_AN') AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"       "& _ 
                "               (ScontrinoT.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa"& _ 
                " = @NumeroCassa)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY ScontrinoT.IDScontrinoTClien"& _ 
                "t DESC"
            Me._commandCollection(5).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozio", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumeroCassa", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroCassa", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DSScontrini.ScontrinoTDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As DSScontrini.ScontrinoTDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DSScontrini.ScontrinoTDataTable = New DSScontrini.ScontrinoTDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByData(ByVal dataTable As DSScontrini.ScontrinoTDataTable, ByVal Data As Date) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], false)>  _
        Public Overloads Overridable Function GetByData(ByVal Data As Date) As DSScontrini.ScontrinoTDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            Dim dataTable As DSScontrini.ScontrinoTDataTable = New DSScontrini.ScontrinoTDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByData_Negozio(ByVal dataTable As DSScontrini.ScontrinoTDataTable, ByVal Data As Date, ByVal IDNegozio As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(IDNegozio,String)
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], false)>  _
        Public Overloads Overridable Function GeByData_Negozio(ByVal Data As Date, ByVal IDNegozio As String) As DSScontrini.ScontrinoTDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(IDNegozio,String)
            End If
            Dim dataTable As DSScontrini.ScontrinoTDataTable = New DSScontrini.ScontrinoTDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByData_Negozio_Cassa(ByVal dataTable As DSScontrini.ScontrinoTDataTable, ByVal Data As Date, ByVal IDNegozio As String, ByVal NumeroCassa As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(3)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(IDNegozio,String)
            End If
            If (NumeroCassa.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(NumeroCassa.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], false)>  _
        Public Overloads Overridable Function GetByData_Negozio_Cassa(ByVal Data As Date, ByVal IDNegozio As String, ByVal NumeroCassa As Global.System.Nullable(Of Integer)) As DSScontrini.ScontrinoTDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(3)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(IDNegozio,String)
            End If
            If (NumeroCassa.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(NumeroCassa.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As DSScontrini.ScontrinoTDataTable = New DSScontrini.ScontrinoTDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByNegozio(ByVal dataTable As DSScontrini.ScontrinoTDataTable, ByVal IDNegozio As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(4)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(IDNegozio,String)
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], false)>  _
        Public Overloads Overridable Function GetByNegozio(ByVal IDNegozio As String) As DSScontrini.ScontrinoTDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(4)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(IDNegozio,String)
            End If
            Dim dataTable As DSScontrini.ScontrinoTDataTable = New DSScontrini.ScontrinoTDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByNegozio_Cassa(ByVal dataTable As DSScontrini.ScontrinoTDataTable, ByVal IDNegozio As String, ByVal NumeroCassa As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(5)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(IDNegozio,String)
            End If
            If (NumeroCassa.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(NumeroCassa.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], false)>  _
        Public Overloads Overridable Function GetByNegozio_Cassa(ByVal IDNegozio As String, ByVal NumeroCassa As Global.System.Nullable(Of Integer)) As DSScontrini.ScontrinoTDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(5)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(IDNegozio,String)
            End If
            If (NumeroCassa.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(NumeroCassa.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As DSScontrini.ScontrinoTDataTable = New DSScontrini.ScontrinoTDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
