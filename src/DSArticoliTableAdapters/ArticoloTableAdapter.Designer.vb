Namespace DSArticoliTableAdapters
    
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
    Public Class ArticoloTableAdapter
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
            tableMapping.DataSetTable = "Articolo"
            tableMapping.ColumnMappings.Add("Articolo", "Articolo")
            tableMapping.ColumnMappings.Add("Descrizione", "Descrizione")
            tableMapping.ColumnMappings.Add("Gruppo", "Gruppo")
            tableMapping.ColumnMappings.Add("Famiglia", "Famiglia")
            tableMapping.ColumnMappings.Add("Continuativo", "Continuativo")
            tableMapping.ColumnMappings.Add("Fascia", "Fascia")
            tableMapping.ColumnMappings.Add("Reparto", "Reparto")
            tableMapping.ColumnMappings.Add("Costo", "Costo")
            tableMapping.ColumnMappings.Add("Prezzo", "Prezzo")
            tableMapping.ColumnMappings.Add("Prezzo1", "Prezzo1")
            tableMapping.ColumnMappings.Add("Prezzo2", "Prezzo2")
            tableMapping.ColumnMappings.Add("Prezzo3", "Prezzo3")
            tableMapping.ColumnMappings.Add("Prezzo4", "Prezzo4")
            tableMapping.ColumnMappings.Add("Prezzo5", "Prezzo5")
            tableMapping.ColumnMappings.Add("Anno", "Anno")
            tableMapping.ColumnMappings.Add("Stagione", "Stagione")
            tableMapping.ColumnMappings.Add("Marchio", "Marchio")
            tableMapping.ColumnMappings.Add("Taglia", "Taglia")
            tableMapping.ColumnMappings.Add("Colore", "Colore")
            tableMapping.ColumnMappings.Add("IDArticolo", "IDArticolo")
            tableMapping.ColumnMappings.Add("PrezzoFascia1", "PrezzoFascia1")
            tableMapping.ColumnMappings.Add("PrezzoFascia2", "PrezzoFascia2")
            tableMapping.ColumnMappings.Add("PrezzoFascia3", "PrezzoFascia3")
            tableMapping.ColumnMappings.Add("PrezzoFascia4", "PrezzoFascia4")
            tableMapping.ColumnMappings.Add("PrezzoFascia5", "PrezzoFascia5")
            tableMapping.ColumnMappings.Add("Percentuale", "Percentuale")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.cnnDbNegozi
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(2) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT     IDArticolo, Articolo, Descrizione, Gruppo, Famiglia, CASE WHEN (RTRIM(Conti"& _ 
                "nuativo) = 'Y') THEN 'Y' ELSE '' END AS Continuativo, Fascia, Reparto, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                      Costo, Prezzo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, Anno,"& _ 
                " Stagione, Marchio, Taglia, Colore, CASE WHEN Prezzo1 <= 0 THEN (Prezzo1 * 100)"& _ 
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                       % 100 ELSE Prezzo1 END AS PrezzoFascia1, CA"& _ 
                "SE WHEN Prezzo2 <= 0 THEN (Prezzo2 * 100) % 100 ELSE Prezzo2 END AS PrezzoFascia"& _ 
                "2, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      CASE WHEN Prezzo3 <= 0 THEN (Prezzo3 * 100)"& _ 
                " % 100 ELSE Prezzo3 END AS PrezzoFascia3, CASE WHEN Prezzo4 <= 0 THEN (Prezzo4 *"& _ 
                " 100) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      % 100 ELSE Prezzo4 END AS PrezzoFascia4,"& _ 
                " CASE WHEN Prezzo5 <= 0 THEN (Prezzo5 * 100) % 100 ELSE Prezzo5 END AS PrezzoFas"& _ 
                "cia5, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      0 AS Percentuale"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         Articolo"& _ 
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY Articolo, Taglia, Colore, Descrizione, Gruppo, Fami"& _ 
                "glia, RTRIM(Continuativo), Fascia, Reparto, Costo, Prezzo, Prezzo1, Prezzo2, Pre"& _ 
                "zzo3, Prezzo4, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Prezzo5, Anno, Stagione, Marchio"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT     Articolo.IDArticolo, Articolo.Articolo, Articolo.Descrizione, Articolo."& _ 
                "Gruppo, Articolo.Famiglia, CASE WHEN (RTRIM(Continuativo) = 'Y') "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      THEN 'Y' "& _ 
                "ELSE '' END AS Continuativo, Articolo.Fascia, Articolo.Reparto, Articolo.Costo, A"& _ 
                "rticolo.Prezzo, Articolo.Prezzo1, Articolo.Prezzo2, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo.Prezzo3,"& _ 
                " Articolo.Prezzo4, Articolo.Prezzo5, Articolo.Anno, Articolo.Stagione, Articolo.M"& _ 
                "archio, Articolo.Taglia, Articolo.Colore, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      CASE WHEN Prezzo1 <= 0 THEN (Pr"& _ 
                "ezzo1 * 100) % 100 ELSE Prezzo1 END AS PrezzoFascia1, CASE WHEN Prezzo2 <= 0 THE"& _ 
                "N (Prezzo2 * 100) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      % 100 ELSE Prezzo2 END AS PrezzoFascia2, CA"& _ 
                "SE WHEN Prezzo3 <= 0 THEN (Prezzo3 * 100) % 100 ELSE Prezzo3 END AS PrezzoFascia"& _ 
                "3, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      CASE WHEN Prezzo4 <= 0 THEN (Prezzo4 * 100)"& _ 
                " % 100 ELSE Prezzo4 END AS PrezzoFascia4, CASE WHEN Prezzo5 <= 0 THEN (Prezzo5 *"& _ 
                " 100) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      % 100 ELSE Prezzo5 END AS PrezzoFascia5,"& _ 
                " COALESCE (PercVend.PercentualeVend, 0) * - 1 AS Percentuale"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         Articolo"& _ 
                " LEFT OUTER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                          (SELECT     Articolo_1.Articolo, "& _ 
                "Articolo_1.Anno, Articolo_1.Stagione, CASE WHEN SUM([GiacenzaTotale]) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                                                   = SUM(ScaricoScontriniClient + ScaricoScontriniServer)"& _ 
                " THEN 0 ELSE SUM(ScaricoScontriniClient + ScaricoScontriniServer) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                                                   / (SUM([GiacenzaTotale]) - SUM(ScaricoScontriniClient "& _ 
                "+ ScaricoScontriniServer)) END * 100 AS PercentualeVend"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            "& _ 
                "FROM          Articolo AS Articolo_1 INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "                                                   Giacenza ON Articolo_1.IDArticolo = Giacenza.IDArticol"& _ 
                "o"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            GROUP BY Articolo_1.Articolo, Articolo_1.Ann"& _ 
                "o, Articolo_1.Stagione) AS PercVend ON Articolo.Articolo = PercVend.Articolo AND "& _ 
                Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo.Anno = PercVend.Anno AND Articolo"& _ 
                ".Stagione = PercVend.Stagione"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY Articolo.Articolo, Articolo.Taglia, "& _ 
                "Articolo.Colore, Articolo.Descrizione, Articolo.Gruppo, Articolo.Famiglia, RTRIM("& _ 
                "Articolo.Continuativo), Articolo.Fascia, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo.Reparto, Artico"& _ 
                "lo.Costo, Articolo.Prezzo, Articolo.Prezzo1, Articolo.Prezzo2, Articolo.Prezzo3, "& _ 
                "Articolo.Prezzo4, Articolo.Prezzo5, Articolo.Anno, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      Articolo.Stagione,"& _ 
                " Articolo.Marchio"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "UPDATE Articolo SET Prezzo1 = @Prezzo1, Prezzo2 = @Prezzo2, Prezzo3 = @Prezzo3, "& _ 
                "Prezzo4 = @Prezzo4, Prezzo5 = @Prezzo5, UserMod = @UserMod, DataMod = @DataMod W"& _ 
                "HERE (IDArticolo = @IDArticolo) and (Prezzo1 <> @Prezzo1 OR Prezzo2 <> @Prezzo2 "& _ 
                "OR Prezzo3 <> @Prezzo3 OR Prezzo4 <> @Prezzo4 OR Prezzo5 <> @Prezzo5)"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Prezzo1", Global.System.Data.SqlDbType.[Decimal], 9, Global.System.Data.ParameterDirection.Input, 18, 4, "Prezzo1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Prezzo2", Global.System.Data.SqlDbType.[Decimal], 9, Global.System.Data.ParameterDirection.Input, 18, 4, "Prezzo2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Prezzo3", Global.System.Data.SqlDbType.[Decimal], 9, Global.System.Data.ParameterDirection.Input, 18, 4, "Prezzo3", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Prezzo4", Global.System.Data.SqlDbType.[Decimal], 9, Global.System.Data.ParameterDirection.Input, 18, 4, "Prezzo4", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Prezzo5", Global.System.Data.SqlDbType.[Decimal], 9, Global.System.Data.ParameterDirection.Input, 18, 4, "Prezzo5", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@UserMod", Global.System.Data.SqlDbType.NVarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "UserMod", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataMod", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataMod", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDArticolo", Global.System.Data.SqlDbType.NVarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "IDArticolo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DSArticoli.ArticoloDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As DSArticoli.ArticoloDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DSArticoli.ArticoloDataTable = New DSArticoli.ArticoloDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillConPercentuale(ByVal dataTable As DSArticoli.ArticoloDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function UpdatePrezzi(ByVal Prezzo1 As Decimal, ByVal Prezzo2 As Decimal, ByVal Prezzo3 As Decimal, ByVal Prezzo4 As Decimal, ByVal Prezzo5 As Decimal, ByVal UserMod As String, ByVal DataMod As Global.System.Nullable(Of Date), ByVal IDArticolo As String) As Object
            Dim command As Global.System.Data.SqlClient.SqlCommand = Me.CommandCollection(2)
            command.Parameters(0).Value = CType(Prezzo1,Decimal)
            command.Parameters(1).Value = CType(Prezzo2,Decimal)
            command.Parameters(2).Value = CType(Prezzo3,Decimal)
            command.Parameters(3).Value = CType(Prezzo4,Decimal)
            command.Parameters(4).Value = CType(Prezzo5,Decimal)
            If (UserMod Is Nothing) Then
                command.Parameters(5).Value = Global.System.DBNull.Value
            Else
                command.Parameters(5).Value = CType(UserMod,String)
            End If
            If (DataMod.HasValue = true) Then
                command.Parameters(6).Value = CType(DataMod.Value,Date)
            Else
                command.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (IDArticolo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("IDArticolo")
            Else
                command.Parameters(7).Value = CType(IDArticolo,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Object
            Try 
                returnValue = command.ExecuteScalar
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            If ((returnValue Is Nothing)  _
                        OrElse (returnValue.GetType Is GetType(Global.System.DBNull))) Then
                Return Nothing
            Else
                Return CType(returnValue,Object)
            End If
        End Function
    End Class
    
End Namespace
