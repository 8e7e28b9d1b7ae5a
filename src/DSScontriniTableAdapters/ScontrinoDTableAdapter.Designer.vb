Option Strict Off
Option Explicit On

Namespace DSScontriniTableAdapters
    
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
    Public Class ScontrinoDTableAdapter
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
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "ScontrinoD"
            tableMapping.ColumnMappings.Add("IDScontrinoDServer", "IDScontrinoDServer")
            tableMapping.ColumnMappings.Add("IDArticolo", "IDArticolo")
            tableMapping.ColumnMappings.Add("Prezzo", "Prezzo")
            tableMapping.ColumnMappings.Add("Quantita", "Quantita")
            tableMapping.ColumnMappings.Add("Sconto", "Sconto")
            tableMapping.ColumnMappings.Add("Importo", "Importo")
            tableMapping.ColumnMappings.Add("TipoAzione", "TipoAzione")
            tableMapping.ColumnMappings.Add("IDScontrinoTServer", "IDScontrinoTServer")
            tableMapping.ColumnMappings.Add("Articolo", "Articolo")
            tableMapping.ColumnMappings.Add("Taglia", "Taglia")
            tableMapping.ColumnMappings.Add("Colore", "Colore")
            tableMapping.ColumnMappings.Add("Descrizione", "Descrizione")
            tableMapping.ColumnMappings.Add("SyncCS", "SyncCS")
            tableMapping.ColumnMappings.Add("Stato", "Stato")
            tableMapping.ColumnMappings.Add("PrezzoAn", "PrezzoAn")
            tableMapping.ColumnMappings.Add("Deduzione", "Deduzione")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.DorvoRio.My.MySettings.Default.cnnDbNegozi
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(5) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT     ScontrinoD.IDScontrinoDServer, ScontrinoD.IDScontrinoTServer, Scontrino"& _ 
                "D.IDArticolo, ScontrinoD.Prezzo, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      C"& _ 
                "ASE WHEN ScontrinoD.TipoAzione = 'RES' THEN ScontrinoD.Quantita * (- 1) ELSE Scon"& _ 
                "trinoD.Quantita END AS Quantita, ScontrinoD.Sconto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "& _ 
                "          ScontrinoD.Importo, ScontrinoD.Deduzione, ScontrinoD.TipoAzione, Articolo.Ar"& _ 
                "ticolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "& _ 
                "       ScontrinoD.PrezzoAn, ScontrinoD.SyncCS, ScontrinoD.Stato"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM   "& _ 
                "      ScontrinoD INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo ON ScontrinoD.IDArticolo "& _ 
                "= Articolo.IDArticolo"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (ScontrinoD.Stato <> N'EL') AND (Scontrin"& _ 
                "oD.Stato <> N'CH_EL') AND (ScontrinoD.Stato <> N'AN') AND (ScontrinoD.Stato <> N'C"& _ 
                "H_AN')"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT     ScontrinoD.IDScontrinoDServer, ScontrinoD.IDScontrinoTServer, Scontrino"& _ 
                "D.IDArticolo, ScontrinoD.Prezzo, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      C"& _ 
                "ASE WHEN ScontrinoD.TipoAzione = 'RES' THEN ScontrinoD.Quantita * (- 1) ELSE Scon"& _ 
                "trinoD.Quantita END AS Quantita, ScontrinoD.Sconto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "& _ 
                "          ScontrinoD.Importo, ScontrinoD.Deduzione, ScontrinoD.TipoAzione, Articolo.Ar"& _ 
                "ticolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "& _ 
                "       ScontrinoD.PrezzoAn, ScontrinoD.SyncCS, ScontrinoD.Stato"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM   "& _ 
                "      ScontrinoD INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo ON ScontrinoD.IDArticolo "& _ 
                "= Articolo.IDArticolo INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT ON ScontrinoD.ID"& _ 
                "ScontrinoTServer = ScontrinoT.IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (ScontrinoD.S"& _ 
                "tato <> N'EL') AND (ScontrinoD.Stato <> N'CH_EL') AND (ScontrinoT.Data = @Data) A"& _ 
                "ND (ScontrinoD.Stato <> N'AN') AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      (ScontrinoD.Stato "& _ 
                "<> N'CH_AN')"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Data", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Data", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "SELECT     ScontrinoD.IDScontrinoDServer, ScontrinoD.IDScontrinoTServer, Scontrino"& _ 
                "D.IDArticolo, ScontrinoD.Prezzo, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      C"& _ 
                "ASE WHEN ScontrinoD.TipoAzione = 'RES' THEN ScontrinoD.Quantita * (- 1) ELSE Scon"& _ 
                "trinoD.Quantita END AS Quantita, ScontrinoD.Sconto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "& _ 
                "          ScontrinoD.Importo, ScontrinoD.Deduzione, ScontrinoD.TipoAzione, Articolo.Ar"& _ 
                "ticolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "& _ 
                "       ScontrinoD.PrezzoAn, ScontrinoD.SyncCS, ScontrinoD.Stato"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM   "& _ 
                "      ScontrinoD INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo ON ScontrinoD.IDArticolo "& _ 
                "= Articolo.IDArticolo INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT ON ScontrinoD.ID"& _ 
                "ScontrinoTServer = ScontrinoT.IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (ScontrinoD.S"& _ 
                "tato <> N'EL') AND (ScontrinoD.Stato <> N'CH_EL') AND (ScontrinoT.Data = @Data) A"& _ 
                "ND (ScontrinoT.IDNegozio = @IDNegozio) AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      "& _ 
                "(ScontrinoD.Stato <> N'AN') AND (ScontrinoD.Stato <> N'CH_AN')"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Data", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Data", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozio", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(3) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(3).Connection = Me.Connection
            Me._commandCollection(3).CommandText = "SELECT     ScontrinoD.IDScontrinoDServer, ScontrinoD.IDScontrinoTServer, Scontrino"& _ 
                "D.IDArticolo, ScontrinoD.Prezzo, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      C"& _ 
                "ASE WHEN ScontrinoD.TipoAzione = 'RES' THEN ScontrinoD.Quantita * (- 1) ELSE Scon"& _ 
                "trinoD.Quantita END AS Quantita, ScontrinoD.Sconto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "& _ 
                "          ScontrinoD.Importo, ScontrinoD.Deduzione, ScontrinoD.TipoAzione, Articolo.Ar"& _ 
                "ticolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "& _ 
                "       ScontrinoD.PrezzoAn, ScontrinoD.SyncCS, ScontrinoD.Stato"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM   "& _ 
                "      ScontrinoD INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo ON ScontrinoD.IDArticolo "& _ 
                "= Articolo.IDArticolo INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT ON ScontrinoD.ID"& _ 
                "ScontrinoTServer = ScontrinoT.IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (ScontrinoD.S"& _ 
                "tato <> N'EL') AND (ScontrinoD.Stato <> N'CH_EL') AND (ScontrinoD.Stato <> N'AN')"& _ 
                " AND (ScontrinoD.Stato <> N'CH_AN') AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      (ScontrinoT.Dat"& _ 
                "a = @Data) AND (ScontrinoT.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = "& _ 
                "@NumeroCassa)"
            Me._commandCollection(3).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Data", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Data", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozio", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumeroCassa", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroCassa", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(4) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(4).Connection = Me.Connection
            Me._commandCollection(4).CommandText = "SELECT     ScontrinoD.IDScontrinoDServer, ScontrinoD.IDScontrinoTServer, Scontrino"& _ 
                "D.IDArticolo, ScontrinoD.Prezzo, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      C"& _ 
                "ASE WHEN ScontrinoD.TipoAzione = 'RES' THEN ScontrinoD.Quantita * (- 1) ELSE Scon"& _ 
                "trinoD.Quantita END AS Quantita, ScontrinoD.Sconto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "& _ 
                "          ScontrinoD.Importo, ScontrinoD.Deduzione, ScontrinoD.TipoAzione, Articolo.Ar"& _ 
                "ticolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "& _ 
                "       ScontrinoD.PrezzoAn, ScontrinoD.SyncCS, ScontrinoD.Stato"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM   "& _ 
                "      ScontrinoD INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo ON ScontrinoD.IDArticolo "& _ 
                "= Articolo.IDArticolo INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT ON ScontrinoD.ID"& _ 
                "ScontrinoTServer = ScontrinoT.IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (ScontrinoD.S"& _ 
                "tato <> N'EL') AND (ScontrinoD.Stato <> N'CH_EL') AND (ScontrinoT.IDNegozio = @ID"& _ 
                "Negozio) AND (ScontrinoD.Stato <> N'AN') AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      (ScontrinoD."& _ 
                "Stato <> N'CH_AN')"
            Me._commandCollection(4).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(4).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozio", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(5) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(5).Connection = Me.Connection
            Me._commandCollection(5).CommandText = "SELECT     ScontrinoD.IDScontrinoDServer, ScontrinoD.IDScontrinoTServer, Scontrino"& _ 
                "D.IDArticolo, ScontrinoD.Prezzo, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      C"& _ 
                "ASE WHEN ScontrinoD.TipoAzione = 'RES' THEN ScontrinoD.Quantita * (- 1) ELSE Scon"& _ 
                "trinoD.Quantita END AS Quantita, ScontrinoD.Sconto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"            "& _ 
                "          ScontrinoD.Importo, ScontrinoD.Deduzione, ScontrinoD.TipoAzione, Articolo.Ar"& _ 
                "ticolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "& _ 
                "       ScontrinoD.PrezzoAn, ScontrinoD.SyncCS, ScontrinoD.Stato"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM   "& _ 
                "      ScontrinoD INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo ON ScontrinoD.IDArticolo "& _ 
                "= Articolo.IDArticolo INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      ScontrinoT ON ScontrinoD.ID"& _ 
                "ScontrinoTServer = ScontrinoT.IDScontrinoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (ScontrinoD.S"& _ 
                "tato <> N'EL') AND (ScontrinoD.Stato <> N'CH_EL') AND (ScontrinoD.Stato <> N'AN')"& _ 
                " AND (ScontrinoD.Stato <> N'CH_AN') AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      (ScontrinoT.IDN"& _ 
                "egozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa)"
            Me._commandCollection(5).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozio", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumeroCassa", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroCassa", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DSScontrini.ScontrinoDDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As DSScontrini.ScontrinoDDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DSScontrini.ScontrinoDDataTable = New DSScontrini.ScontrinoDDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByData(ByVal dataTable As DSScontrini.ScontrinoDDataTable, ByVal Data As Date) As Integer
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
        Public Overloads Overridable Function GetByData(ByVal Data As Date) As DSScontrini.ScontrinoDDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            Dim dataTable As DSScontrini.ScontrinoDDataTable = New DSScontrini.ScontrinoDDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByData_Negozio(ByVal dataTable As DSScontrini.ScontrinoDDataTable, ByVal Data As Date, ByVal IDNegozio As String) As Integer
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
        Public Overloads Overridable Function GetByData_Negozio(ByVal Data As Date, ByVal IDNegozio As String) As DSScontrini.ScontrinoDDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(IDNegozio,String)
            End If
            Dim dataTable As DSScontrini.ScontrinoDDataTable = New DSScontrini.ScontrinoDDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByData_Negozio_Cassa(ByVal dataTable As DSScontrini.ScontrinoDDataTable, ByVal Data As Date, ByVal IDNegozio As String, ByVal NumeroCassa As Global.System.Nullable(Of Integer)) As Integer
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
        Public Overloads Overridable Function GetByData_Negozio_Cassa(ByVal Data As Date, ByVal IDNegozio As String, ByVal NumeroCassa As Global.System.Nullable(Of Integer)) As DSScontrini.ScontrinoDDataTable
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
            Dim dataTable As DSScontrini.ScontrinoDDataTable = New DSScontrini.ScontrinoDDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByNegozio(ByVal dataTable As DSScontrini.ScontrinoDDataTable, ByVal IDNegozio As String) As Integer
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
        Public Overloads Overridable Function GetByNegozio(ByVal IDNegozio As String) As DSScontrini.ScontrinoDDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(4)
            If (IDNegozio Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozio")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(IDNegozio,String)
            End If
            Dim dataTable As DSScontrini.ScontrinoDDataTable = New DSScontrini.ScontrinoDDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByNegozio_Cassa(ByVal dataTable As DSScontrini.ScontrinoDDataTable, ByVal IDNegozio As String, ByVal NumeroCassa As Global.System.Nullable(Of Integer)) As Integer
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
        Public Overloads Overridable Function GetByNegozio_Cassa(ByVal IDNegozio As String, ByVal NumeroCassa As Global.System.Nullable(Of Integer)) As DSScontrini.ScontrinoDDataTable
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
            Dim dataTable As DSScontrini.ScontrinoDDataTable = New DSScontrini.ScontrinoDDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
