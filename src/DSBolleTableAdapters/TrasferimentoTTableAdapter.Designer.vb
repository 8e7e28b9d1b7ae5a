Namespace DSBolleTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class TrasferimentoTTableAdapter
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
            tableMapping.DataSetTable = "TrasferimentoT"
            tableMapping.ColumnMappings.Add("IDTrasferimentoTServer", "IDTrasferimentoTServer")
            tableMapping.ColumnMappings.Add("IDNegozio", "IDNegozio")
            tableMapping.ColumnMappings.Add("NumeroTrasferimentoNegozio", "NumeroTrasferimentoNegozio")
            tableMapping.ColumnMappings.Add("DataTrasferimentoNegozio", "DataTrasferimentoNegozio")
            tableMapping.ColumnMappings.Add("DescrizioneMittente", "DescrizioneMittente")
            tableMapping.ColumnMappings.Add("RagSocialeDestinatario", "RagSocialeDestinatario")
            tableMapping.ColumnMappings.Add("IDNegozioDestinazione", "IDNegozioDestinazione")
            tableMapping.ColumnMappings.Add("DescrizioneDestinazione", "DescrizioneDestinazione")
            tableMapping.ColumnMappings.Add("Note", "Note")
            tableMapping.ColumnMappings.Add("SyncCS", "SyncCS")
            tableMapping.ColumnMappings.Add("Importo", "Importo")
            tableMapping.ColumnMappings.Add("Capi", "Capi")
            tableMapping.ColumnMappings.Add("CittaMittente", "CittaMittente")
            tableMapping.ColumnMappings.Add("CittaDestinazione", "CittaDestinazione")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection
            Me._connection.ConnectionString = My.MySettings.Default.cnnDbNegozi
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(2) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT     TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDNegozio, Tra"& _ 
                "sferimentoT.DescrizioneMittente, TrasferimentoT.RagSocialeDestinatario, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.IDNegozioD"& _ 
                "estinazione, TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.DataTrasferim"& _ 
                "entoNegozio, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.NumeroTrasfe"& _ 
                "rimentoNegozio, TrasferimentoT.Note, TrasferimentoT.SyncCS, SUM(TrasferimentoD.Im"& _ 
                "porto) AS Importo, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      SUM(Trasfer"& _ 
                "imentoD.Quantita) AS Capi, TrasferimentoT.CittaMittente, TrasferimentoT.CittaDest"& _ 
                "inazione"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         TrasferimentoT INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                      TrasferimentoD ON TrasferimentoT.IDTrasferimentoTServer ="& _ 
                " TrasferimentoD.IDTrasferimentoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"GROUP BY TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDNegozio, "& _ 
                "TrasferimentoT.DescrizioneMittente, TrasferimentoT.RagSocialeDestinatario, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.IDNegozioD"& _ 
                "estinazione, TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.DataTrasferim"& _ 
                "entoNegozio, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.NumeroTrasfe"& _ 
                "rimentoNegozio, TrasferimentoT.Note, TrasferimentoT.SyncCS, TrasferimentoT.CittaM"& _ 
                "ittente, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.CittaDestina"& _ 
                "zione"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"HAVING      (NOT (TrasferimentoT.SyncCS LIKE N'%ELI')) AND (TrasferimentoT.Sy"& _ 
                "ncCS <> N'CAN')"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT     TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDNegozio, Tra"& _ 
                "sferimentoT.DescrizioneMittente, TrasferimentoT.RagSocialeDestinatario, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.IDNegozioD"& _ 
                "estinazione, TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.DataTrasferim"& _ 
                "entoNegozio, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.NumeroTrasfe"& _ 
                "rimentoNegozio, TrasferimentoT.Note, TrasferimentoT.SyncCS, SUM(TrasferimentoD.Im"& _ 
                "porto) AS Importo, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      SUM(Trasfer"& _ 
                "imentoD.Quantita) AS Capi, TrasferimentoT.CittaMittente, TrasferimentoT.CittaDest"& _ 
                "inazione"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         TrasferimentoT INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                      TrasferimentoD ON TrasferimentoT.IDTrasferimentoTServer ="& _ 
                " TrasferimentoD.IDTrasferimentoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"GROUP BY TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDNegozio, "& _ 
                "TrasferimentoT.DescrizioneMittente, TrasferimentoT.RagSocialeDestinatario, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.IDNegozioD"& _ 
                "estinazione, TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.DataTrasferim"& _ 
                "entoNegozio, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.NumeroTrasfe"& _ 
                "rimentoNegozio, TrasferimentoT.Note, TrasferimentoT.SyncCS, TrasferimentoT.CittaM"& _ 
                "ittente, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.CittaDestina"& _ 
                "zione"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"HAVING      (NOT (TrasferimentoT.SyncCS LIKE N'%ELI')) AND (TrasferimentoT.Sy"& _ 
                "ncCS <> N'CAN') AND (TrasferimentoT.DataTrasferimentoNegozio = @Data) AND "& _ 
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      (TrasferimentoT.IDNegozio LIKE @"& _ 
                "IDNegozioMittente) AND (TrasferimentoT.IDNegozioDestinazione LIKE @IDNegozioDest"& _ 
                "inatario)"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Data", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataTrasferimentoNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozioMittente", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozioDestinatario", Global.System.Data.SqlDbType.NVarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozioDestinazione", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "SELECT     TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDNegozio, Tra"& _ 
                "sferimentoT.DescrizioneMittente, TrasferimentoT.RagSocialeDestinatario, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.IDNegozioD"& _ 
                "estinazione, TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.DataTrasferim"& _ 
                "entoNegozio, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.NumeroTrasfe"& _ 
                "rimentoNegozio, TrasferimentoT.Note, TrasferimentoT.SyncCS, SUM(TrasferimentoD.Im"& _ 
                "porto) AS Importo, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      SUM(Trasfer"& _ 
                "imentoD.Quantita) AS Capi, TrasferimentoT.CittaMittente, TrasferimentoT.CittaDest"& _ 
                "inazione"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         TrasferimentoT INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                      TrasferimentoD ON TrasferimentoT.IDTrasferimentoTServer ="& _ 
                " TrasferimentoD.IDTrasferimentoTServer"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"GROUP BY TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDNegozio, "& _ 
                "TrasferimentoT.DescrizioneMittente, TrasferimentoT.RagSocialeDestinatario, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.IDNegozioD"& _ 
                "estinazione, TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.DataTrasferim"& _ 
                "entoNegozio, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.NumeroTrasfe"& _ 
                "rimentoNegozio, TrasferimentoT.Note, TrasferimentoT.SyncCS, TrasferimentoT.CittaM"& _ 
                "ittente, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      TrasferimentoT.CittaDestina"& _ 
                "zione"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"HAVING      (NOT (TrasferimentoT.SyncCS LIKE N'%ELI')) AND (TrasferimentoT.Sy"& _ 
                "ncCS <> N'CAN') AND (TrasferimentoT.IDNegozio LIKE @IDNegozioMittente) AND "& _ 
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      (TrasferimentoT.IDNegozioDestinazione"& _ 
                " LIKE @IDNegozioDestinatario)"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozioMittente", Global.System.Data.SqlDbType.NVarChar, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDNegozioDestinatario", Global.System.Data.SqlDbType.NVarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "IDNegozioDestinazione", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DSBolle.TrasferimentoTDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As DSBolle.TrasferimentoTDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DSBolle.TrasferimentoTDataTable = New DSBolle.TrasferimentoTDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByData(ByVal dataTable As DSBolle.TrasferimentoTDataTable, ByVal Data As Date, ByVal IDNegozioMittente As String, ByVal IDNegozioDestinatario As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            If (IDNegozioMittente Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozioMittente")
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(IDNegozioMittente,String)
            End If
            If (IDNegozioDestinatario Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(IDNegozioDestinatario,String)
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
        Public Overloads Overridable Function GetByData(ByVal Data As Date, ByVal IDNegozioMittente As String, ByVal IDNegozioDestinatario As String) As DSBolle.TrasferimentoTDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(Data,Date)
            If (IDNegozioMittente Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozioMittente")
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(IDNegozioMittente,String)
            End If
            If (IDNegozioDestinatario Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(IDNegozioDestinatario,String)
            End If
            Dim dataTable As DSBolle.TrasferimentoTDataTable = New DSBolle.TrasferimentoTDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByNegozio(ByVal dataTable As DSBolle.TrasferimentoTDataTable, ByVal IDNegozioMittente As String, ByVal IDNegozioDestinatario As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            If (IDNegozioMittente Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozioMittente")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(IDNegozioMittente,String)
            End If
            If (IDNegozioDestinatario Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(IDNegozioDestinatario,String)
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
        Public Overloads Overridable Function GetByNegozio(ByVal IDNegozioMittente As String, ByVal IDNegozioDestinatario As String) As DSBolle.TrasferimentoTDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            If (IDNegozioMittente Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDNegozioMittente")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(IDNegozioMittente,String)
            End If
            If (IDNegozioDestinatario Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(IDNegozioDestinatario,String)
            End If
            Dim dataTable As DSBolle.TrasferimentoTDataTable = New DSBolle.TrasferimentoTDataTable
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
