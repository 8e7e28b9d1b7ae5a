Option Strict Off
Option Explicit On

Namespace dsDocumentoDiVenditaTableAdapters
	
	Partial Public Class DocumentoTableAdapter
		Inherits Global.System.ComponentModel.Component
		
		''' <summary>
		''' Nothing until Connection is first read or set. Every command this instance builds is
		''' bound to whatever this field holds at that moment, so one connection is shared by the
		''' read and write commands.
		''' </summary>
		Private _connection As Global.System.Data.SqlClient.SqlConnection
		
		''' <summary>
		''' Holds only what was last assigned through Transaction. Nothing creates, begins, commits
		''' or rolls back a transaction here, so its lifetime belongs entirely to the caller.
		''' </summary>
		Private _transaction As Global.System.Data.SqlClient.SqlTransaction
		
		''' <summary>
		''' Nothing until the first read of Adapter. Once built, the same adapter and its three
		''' write commands are reused for the whole life of this instance, and each Fill only swaps
		''' its SelectCommand.
		''' </summary>
		Private _adapter As Global.System.Data.SqlClient.SqlDataAdapter
		
		''' <summary>
		''' Holds the read commands in fixed slots. The Fill and Get methods pick them by index, not
		''' by name, so the slot order is part of their contract.
		''' </summary>
		Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
		
		''' <summary>
		''' Backing field for ClearBeforeFill. A Boolean field starts False, and the constructor
		''' turns it on, so the stored default seen by callers is True.
		''' </summary>
		Private _clearBeforeFill As Boolean
		
		''' <summary>
		''' DebuggerNonUserCode on each member lets the debugger step over these members and keeps
		''' them out of Just My Code stepping.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			' The Component base constructor runs first. Nothing else is built here: the
			' connection, adapter and commands all wait for their first use, so a new instance
			' costs no database work.
			MyBase.New
			' The default is True, so Fill replaces the table contents unless a caller turns this
			' off.
			Me.ClearBeforeFill = true
		End Sub
		
		''' <summary>
		''' Friend limits the adapter, and through it the insert, delete and update commands, to
		''' code in the same assembly. Outside callers reach the data only through Fill and the Get
		''' methods.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Friend Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
			Get
				' The adapter, with its table mapping and its insert, delete and update commands,
				' is built on first use.
				If (Me._adapter Is Nothing) Then
					' InitAdapter binds each write command by reading Me.Connection, so the first
					' read of Adapter may also create the connection from settings as a side
					' effect.
					Me.InitAdapter
				End If
				Return Me._adapter
			End Get
			Set
				' The assigned adapter is stored as given, and its commands get neither this
				' instance's connection nor its transaction until Connection or Transaction is set
				' again. Assigning Nothing only makes the next read of Adapter build a fresh one.
				Me._adapter = value
			End Set
		End Property
		
		''' <summary>
		''' Friend limits reading or swapping the connection to code in the same assembly. The
		''' setter re-points every command already built, so it can be called at any time, not only
		''' before the first Fill.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
			Get
				' The connection is created on first use, so a connection set from outside
				' beforehand replaces it completely.
				If (Me._connection Is Nothing) Then
					' Because an empty field is rebuilt here, Connection never returns Nothing,
					' even right after Nothing was assigned through the setter.
					Me.InitConnection
				End If
				Return Me._connection
			End Get
			Set
				Me._connection = value
				' The new value is stored before Adapter is read. The first read of Adapter builds
				' the commands from Me.Connection, so they pick up this connection rather than a
				' new one made from settings. The insert, delete and update commands are then
				' pointed at it as well.
				If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
					' Only write commands that exist are re-pointed. InitAdapter creates all
					' three, so each check passes unless a different adapter was assigned through
					' the Adapter setter.
					Me.Adapter.InsertCommand.Connection = value
				End If
				If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
					Me.Adapter.DeleteCommand.Connection = value
				End If
				If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
					Me.Adapter.UpdateCommand.Connection = value
				End If
				' Plain index loop over both read commands. The array length is read through
				' CommandCollection, which builds the commands first if they do not exist yet.
				Dim i As Integer = 0
				' The read commands share the connection too. Fill always uses one of them as
				' SelectCommand, so every read follows the new connection.
				Do While (i < Me.CommandCollection.Length)
					' If reading CommandCollection just built the commands, they were already
					' bound to Me.Connection, which now returns value, so this assignment repeats
					' the same binding. Otherwise it moves existing commands onto the new
					' connection.
					CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
					i = (i + 1)
				Loop
			End Set
		End Property
		
		''' <summary>
		''' Transaction has no lazy creation. It reads Nothing until a caller assigns one, and
		''' assigning it never starts or opens anything by itself.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
			Get
				' Returns the stored object only. Nothing here tracks whether the transaction has
				' since been committed or rolled back, and assigning Nothing is what detaches the
				' commands afterwards.
				Return Me._transaction
			End Get
			Set
				' The transaction must belong to the same connection these commands use. SqlClient
				' checks that pairing when a command runs, not when it is assigned here, so a
				' mismatch surfaces later, at the next Fill or Update.
				Me._transaction = value
				' Every command must carry the transaction. SqlClient will not run a command on a
				' connection that has a pending local transaction unless the command's Transaction
				' is that transaction. SelectCommand needs no separate assignment, because Fill
				' always sets it to one of these commands. Setting Nothing detaches all of them.
				Dim i As Integer = 0
				' Reading CommandCollection builds the read commands if needed, so a transaction
				' assigned before the first Fill still reaches them.
				Do While (i < Me.CommandCollection.Length)
					Me.CommandCollection(i).Transaction = Me._transaction
					i = (i + 1)
				Loop
				' The insert, delete and update commands used by Update get the same transaction,
				' so reads and writes commit or roll back together.
				If ((Not (Me.Adapter) Is Nothing)  _
							AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
					' Reading Adapter builds it on demand. Setting Transaction before any Fill
					' therefore also constructs all three write commands and, through them, the
					' connection from settings.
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
		
		''' <summary>
		''' Protected limits direct access to the read commands to this class and derived classes.
		''' Outside callers go through Fill and the Get methods, which set the parameter and select
		''' the command themselves.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
			Get
				' The read commands are also built on first use, bound to whatever Connection
				' returns at that moment.
				If (Me._commandCollection Is Nothing) Then
					' InitCommandCollection reads Me.Connection for both commands, so this first
					' read may create the connection from settings.
					Me.InitCommandCollection
				End If
				Return Me._commandCollection
			End Get
		End Property
		
		''' <summary>
		''' Public so a caller can switch to appending before calling Fill. Among the shown methods
		''' only Fill reads it, because the Get methods always start from a new table.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Property ClearBeforeFill() As Boolean
			Get
				Return Me._clearBeforeFill
			End Get
			Set
				Me._clearBeforeFill = value
			End Set
		End Property
		
		''' <summary>
		''' Builds the adapter in a fixed order: the table mapping, then the delete, insert and
		''' update commands. Each command is bound to Me.Connection as it stands at build time. The
		''' transaction is not applied here, because the Transaction setter reads Adapter, and so
		''' builds it, before assigning to these commands.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Private Sub InitAdapter()
			' The adapter starts with default settings. Only the mapping and the three write
			' commands are added, and SelectCommand stays empty until Fill, GetDocInfoData or
			' GetDocRicevuto assigns one of the read commands.
			Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter
			' Source table DocumentoDiVendita is mapped to the DataSet table docInfo, so Update
			' writes docInfo rows to DocumentoDiVendita.
			Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping
			tableMapping.SourceTable = "DocumentoDiVendita"
			tableMapping.DataSetTable = "docInfo"
			' The database column ID appears in the DataSet as IDT. Every other column keeps its
			' name. The refresh SELECTs in the insert and update batches alias ID AS IDT, so the
			' values they return land in the same column. Renaming either side breaks that round
			' trip.
			tableMapping.ColumnMappings.Add("ID", "IDT")
			' Every pair from here on maps a name to itself. A new table column needs its
			' parameter in both write commands and its name in both refresh SELECTs, or its value
			' is neither saved nor read back into the row.
			tableMapping.ColumnMappings.Add("Prefisso", "Prefisso")
			tableMapping.ColumnMappings.Add("NumDoc", "NumDoc")
			tableMapping.ColumnMappings.Add("DataDoc", "DataDoc")
			tableMapping.ColumnMappings.Add("DataModifica", "DataModifica")
			tableMapping.ColumnMappings.Add("LoginModifica", "LoginModifica")
			tableMapping.ColumnMappings.Add("NumOr", "NumOr")
			tableMapping.ColumnMappings.Add("DataOr", "DataOr")
			tableMapping.ColumnMappings.Add("DataConsegna", "DataConsegna")
			tableMapping.ColumnMappings.Add("IDRifOrdine", "IDRifOrdine")
			tableMapping.ColumnMappings.Add("IDTipo", "IDTipo")
			tableMapping.ColumnMappings.Add("Annullato", "Annullato")
			tableMapping.ColumnMappings.Add("CodNATDoc", "CodNATDoc")
			tableMapping.ColumnMappings.Add("CodConsegna", "CodConsegna")
			tableMapping.ColumnMappings.Add("Calculated", "Calculated")
			tableMapping.ColumnMappings.Add("RAEE", "RAEE")
			tableMapping.ColumnMappings.Add("CodRaee", "CodRaee")
			tableMapping.ColumnMappings.Add("ALaCarico", "ALaCarico")
			tableMapping.ColumnMappings.Add("Stampato", "Stampato")
			tableMapping.ColumnMappings.Add("Unione", "Unione")
			tableMapping.ColumnMappings.Add("CodVet", "CodVet")
			tableMapping.ColumnMappings.Add("Vettore1", "Vettore1")
			tableMapping.ColumnMappings.Add("Vettore2", "Vettore2")
			tableMapping.ColumnMappings.Add("Incaricato", "Incaricato")
			tableMapping.ColumnMappings.Add("DataOraAcc", "DataOraAcc")
			tableMapping.ColumnMappings.Add("NumColli", "NumColli")
			tableMapping.ColumnMappings.Add("Peso", "Peso")
			tableMapping.ColumnMappings.Add("Note", "Note")
			tableMapping.ColumnMappings.Add("PercLivello", "PercLivello")
			tableMapping.ColumnMappings.Add("PercLabel", "PercLabel")
			tableMapping.ColumnMappings.Add("ImportoTotale", "ImportoTotale")
			tableMapping.ColumnMappings.Add("CodCliente", "CodCliente")
			tableMapping.ColumnMappings.Add("NomeVettoreCreatePDA", "NomeVettoreCreatePDA")
			tableMapping.ColumnMappings.Add("DataOraVettoreCreatePDA", "DataOraVettoreCreatePDA")
			tableMapping.ColumnMappings.Add("NomeVettoreClosedPDA", "NomeVettoreClosedPDA")
			tableMapping.ColumnMappings.Add("DataOraVettoreClosedPDA", "DataOraVettoreClosedPDA")
			tableMapping.ColumnMappings.Add("DataOraVettoreClosingPDA", "DataOraVettoreClosingPDA")
			tableMapping.ColumnMappings.Add("NomeVettoreCollectedPDA", "NomeVettoreCollectedPDA")
			tableMapping.ColumnMappings.Add("DataOraVettoreCollectedPDA", "DataOraVettoreCollectedPDA")
			tableMapping.ColumnMappings.Add("NomeMagazzinierePicking", "NomeMagazzinierePicking")
			tableMapping.ColumnMappings.Add("DataOraMagazzinieriPicking", "DataOraMagazzinieriPicking")
			tableMapping.ColumnMappings.Add("DataOraClosingMagazzinieri", "DataOraClosingMagazzinieri")
			tableMapping.ColumnMappings.Add("NumeroColli", "NumeroColli")
			tableMapping.ColumnMappings.Add("CheckNome", "CheckNome")
			tableMapping.ColumnMappings.Add("CodVetInt", "CodVetInt")
			tableMapping.ColumnMappings.Add("RifOfferta", "RifOfferta")
			tableMapping.ColumnMappings.Add("TipoEvento", "TipoEvento")
			tableMapping.ColumnMappings.Add("TipoDomicilio", "TipoDomicilio")
			tableMapping.ColumnMappings.Add("Richieste", "Richieste")
			tableMapping.ColumnMappings.Add("NumRate", "NumRate")
			tableMapping.ColumnMappings.Add("DataRate", "DataRate")
			tableMapping.ColumnMappings.Add("DataConferma", "DataConferma")
			tableMapping.ColumnMappings.Add("Cons1", "Cons1")
			tableMapping.ColumnMappings.Add("Cons2", "Cons2")
			tableMapping.ColumnMappings.Add("Cons3", "Cons3")
			tableMapping.ColumnMappings.Add("Cons4", "Cons4")
			tableMapping.ColumnMappings.Add("Cons5", "Cons5")
			tableMapping.ColumnMappings.Add("Cons6", "Cons6")
			tableMapping.ColumnMappings.Add("Cons7", "Cons7")
			tableMapping.ColumnMappings.Add("Cons8", "Cons8")
			tableMapping.ColumnMappings.Add("Cons9", "Cons9")
			tableMapping.ColumnMappings.Add("SpeseTrasporto", "SpeseTrasporto")
			tableMapping.ColumnMappings.Add("Trasportato", "Trasportato")
			' The mapping must be registered before Update runs, so that each parameter's
			' SourceColumn name can be resolved to a DataSet column.
			Me._adapter.TableMappings.Add(tableMapping)
			' The delete command carries exactly one parameter, so deleting a row needs nothing
			' from it but its original ID. Every other column's value is ignored.
			Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand
			' In many call paths this is the first read of Me.Connection, so this line may create
			' the connection from application settings.
			Me._adapter.DeleteCommand.Connection = Me.Connection
			' The delete matches on the original ID alone, with no DataModifica check. A row
			' someone else changed since it was read is still deleted.
			Me._adapter.DeleteCommand.CommandText = "DELETE FROM [DocumentoDiVendita] WHERE (([ID] = @Original_ID))"
			' Text means CommandText is sent as a SQL batch, not looked up as a procedure name.
			Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
			' The SourceColumn "ID" resolves through the column mapping to IDT. The Original
			' version means the stored row is still found after IDT is edited locally.
			Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ID", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
			' Each write command is a separate SqlCommand with its own parameter collection. They
			' share only the connection object and, once it is set, the transaction.
			Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand
			' Same binding as the delete command. A later Connection or Transaction assignment
			' re-points this command together with the others.
			Me._adapter.InsertCommand.Connection = Me.Connection
			' The insert list has no ID, so the server assigns it. The SELECT in the same batch
			' re-reads the new row by SCOPE_IDENTITY(), which returns only the identity created in
			' this batch's scope. An insert made by a trigger into another table therefore does
			' not change which row comes back. That re-read is how the new key reaches the row's
			' IDT column.
			Me._adapter.InsertCommand.CommandText = "INSERT INTO [DocumentoDiVendita] ([Prefisso], [NumDoc], [DataDoc], [DataModifica]"& _ 
				", [LoginModifica], [NumOr], [DataOr], [DataConsegna], [IDRifOrdine], [IDTipo], ["& _ 
				"Annullato], [CodNATDoc], [CodConsegna], [Calculated], [RAEE], [CodRaee], [ALaCar"& _ 
				"ico], [Stampato], [Unione], [CodVet], [Vettore1], [Vettore2], [Incaricato], [Dat"& _ 
				"aOraAcc], [NumColli], [Peso], [Note], [PercLivello], [PercLabel], [ImportoTotale"& _ 
				"], [CodCliente], [NomeVettoreCreatePDA], [DataOraVettoreCreatePDA], [NomeVettore"& _ 
				"ClosedPDA], [DataOraVettoreClosedPDA], [DataOraVettoreClosingPDA], [NomeVettoreC"& _ 
				"ollectedPDA], [DataOraVettoreCollectedPDA], [NomeMagazzinierePicking], [DataOraM"& _ 
				"agazzinieriPicking], [DataOraClosingMagazzinieri], [NumeroColli], [CheckNome], ["& _ 
				"CodVetInt], [RifOfferta], [TipoEvento], [TipoDomicilio], [Richieste], [NumRate], "& _ 
				"[DataRate], [DataConferma], [Cons1], [Cons2], [Cons3], [Cons4], [Cons5], [Cons6],"& _ 
				" [Cons7], [Cons8], [Cons9], [SpeseTrasporto], [Trasportato]) VALUES (@Prefisso, @"& _ 
				"NumDoc, @DataDoc, @DataModifica, @LoginModifica, @NumOr, @DataOr, @DataConsegna,"& _ 
				" @IDRifOrdine, @IDTipo, @Annullato, @CodNATDoc, @CodConsegna, @Calculated, @RAEE"& _ 
				", @CodRaee, @ALaCarico, @Stampato, @Unione, @CodVet, @Vettore1, @Vettore2, @Inca"& _ 
				"ricato, @DataOraAcc, @NumColli, @Peso, @Note, @PercLivello, @PercLabel, @Importo"& _ 
				"Totale, @CodCliente, @NomeVettoreCreatePDA, @DataOraVettoreCreatePDA, @NomeVettor"& _ 
				"eClosedPDA, @DataOraVettoreClosedPDA, @DataOraVettoreClosingPDA, @NomeVettoreColl"& _ 
				"ectedPDA, @DataOraVettoreCollectedPDA, @NomeMagazzinierePicking, @DataOraMagazzi"& _ 
				"nieriPicking, @DataOraClosingMagazzinieri, @NumeroColli, @CheckNome, @CodVetInt,"& _ 
				" @RifOfferta, @TipoEvento, @TipoDomicilio, @Richieste, @NumRate, @DataRate, @Dat"& _ 
				"aConferma, @Cons1, @Cons2, @Cons3, @Cons4, @Cons5, @Cons6, @Cons7, @Cons8, @Cons9"& _ 
				", @SpeseTrasporto, @Trasportato); SELECT ID AS IDT, Prefisso, NumDoc, DataDoc, D"& _ 
				"ataModifica, LoginModifica, NumOr, DataOr, DataConsegna, IDRifOrdine, IDTipo, An"& _ 
				"nullato, CodNATDoc, CodConsegna, Calculated, RAEE, CodRaee, ALaCarico, Stampato,"& _ 
				" Unione, CodVet, Vettore1, Vettore2, Incaricato, DataOraAcc, NumColli, Peso, Not"& _ 
				"e, PercLivello, PercLabel, ImportoTotale, CodCliente, NomeVettoreCreatePDA, DataO"& _ 
				"raVettoreCreatePDA, NomeVettoreClosedPDA, DataOraVettoreClosedPDA, DataOraVettore"& _ 
				"ClosingPDA, NomeVettoreCollectedPDA, DataOraVettoreCollectedPDA, NomeMagazzinier"& _ 
				"ePicking, DataOraMagazzinieriPicking, DataOraClosingMagazzinieri, NumeroColli, Ch"& _ 
				"eckNome, CodVetInt, RifOfferta, TipoEvento, TipoDomicilio, Richieste, NumRate, D"& _ 
				"ataRate, DataConferma, Cons1, Cons2, Cons3, Cons4, Cons5, Cons6, Cons7, Cons8, Co"& _ 
				"ns9, SpeseTrasporto, Trasportato FROM DocumentoDiVendita WHERE (ID = SCOPE_IDENT"& _ 
				"ITY())"
			' CommandType.Text lets the INSERT and its refresh SELECT run as one batch on one
			' round trip.
			Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
			' The Size of each parameter bounds what is sent. A longer string is cut to Size
			' before it reaches the server. For example, a 12-character NumDoc is sent as its
			' first 10 characters, and a 3-character Prefisso as its first 2.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Prefisso", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Prefisso", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Char is fixed length, so a shorter value is padded with spaces. NumDoc "123" is sent
			' as "123" followed by seven spaces, and a value read back can differ from the one set
			' by those trailing spaces.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumDoc", Global.System.Data.SqlDbType.Char, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "NumDoc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' SQL datetime cannot hold DateTime.MinValue, the value of an unset .NET DateTime. A
			' row carrying it in DataDoc, or in any other DateTime parameter, makes the save fail.
			' DBNull is sent as NULL instead.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataDoc", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataDoc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' The inserted DataModifica is whatever the new row holds. Nothing in the batch sets
			' it on the server, so a row inserted with DBNull here starts with NULL, and its first
			' update passes the concurrency check through the IsNull branch.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataModifica", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataModifica", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' VarChar is a non-Unicode type. Characters that the server's code page for this
			' column cannot hold are not kept as typed.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginModifica", Global.System.Data.SqlDbType.VarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "LoginModifica", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' NumOr is padded the same way as NumDoc, to exactly 10 characters.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumOr", Global.System.Data.SqlDbType.Char, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "NumOr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOr", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataConsegna", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataConsegna", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Int parameters carry -2147483648 to 2147483647. A DBNull in the row is sent as SQL
			' NULL, and whether the insert then succeeds depends on the column's nullability on
			' the server.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDRifOrdine", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "IDRifOrdine", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDTipo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "IDTipo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' The SmallInt columns (Annullato, CodNATDoc, CodConsegna) accept only -32768 to
			' 32767. A larger value makes the save fail.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Annullato", Global.System.Data.SqlDbType.SmallInt, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Annullato", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodNATDoc", Global.System.Data.SqlDbType.SmallInt, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "CodNATDoc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodConsegna", Global.System.Data.SqlDbType.SmallInt, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "CodConsegna", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Bit parameters take Boolean values: True is stored as 1 and False as 0.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Calculated", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "Calculated", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RAEE", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "RAEE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' CodRaee is fixed at 13 characters. A shorter code is space-padded, and a longer one
			' is cut.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodRaee", Global.System.Data.SqlDbType.Char, 13, Global.System.Data.ParameterDirection.Input, 0, 0, "CodRaee", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ALaCarico", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "ALaCarico", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Stampato", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "Stampato", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Unione", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "Unione", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' CodVet is fixed at 3 characters, the same as CodVetInt further down. The two are
			' separate columns bound to separate row values.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodVet", Global.System.Data.SqlDbType.Char, 3, Global.System.Data.ParameterDirection.Input, 0, 0, "CodVet", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Money keeps four decimal places, so Vettore1, Vettore2, Peso, ImportoTotale and
			' SpeseTrasporto are rounded when sent. For example, 1.23456 is stored as 1.2346.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Vettore1", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Vettore1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Vettore2", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Vettore2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Incaricato follows the same VarChar(50) rule as LoginModifica.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Incaricato", Global.System.Data.SqlDbType.VarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "Incaricato", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraAcc", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraAcc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' NumColli and NumeroColli are two separate Int columns with separate parameters.
			' Nothing here keeps them equal.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumColli", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumColli", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Peso", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Peso", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' A Size of 2147483647 sends Note as varchar(max), so it is not cut to a fixed length.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Note", Global.System.Data.SqlDbType.VarChar, 2147483647, Global.System.Data.ParameterDirection.Input, 0, 0, "Note", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Only five characters are kept. "100.00" has six and is sent as "100.0". PercLabel
			' below has the same limit.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PercLivello", Global.System.Data.SqlDbType.VarChar, 5, Global.System.Data.ParameterDirection.Input, 0, 0, "PercLivello", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PercLabel", Global.System.Data.SqlDbType.VarChar, 5, Global.System.Data.ParameterDirection.Input, 0, 0, "PercLabel", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ImportoTotale", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "ImportoTotale", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodCliente", Global.System.Data.SqlDbType.VarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "CodCliente", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' The four NomeVettore and NomeMagazziniere name parameters all allow 100 characters.
			' Each one is paired with its own DateTime parameter, and no parameter ties them to
			' one another.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomeVettoreCreatePDA", Global.System.Data.SqlDbType.VarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, "NomeVettoreCreatePDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' The paired DateTime values are sent as given. Nothing in the batch stamps them with
			' the server's time.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraVettoreCreatePDA", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraVettoreCreatePDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomeVettoreClosedPDA", Global.System.Data.SqlDbType.VarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, "NomeVettoreClosedPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraVettoreClosedPDA", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraVettoreClosedPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraVettoreClosingPDA", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraVettoreClosingPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomeVettoreCollectedPDA", Global.System.Data.SqlDbType.VarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, "NomeVettoreCollectedPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraVettoreCollectedPDA", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraVettoreCollectedPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomeMagazzinierePicking", Global.System.Data.SqlDbType.VarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, "NomeMagazzinierePicking", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraMagazzinieriPicking", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraMagazzinieriPicking", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraClosingMagazzinieri", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraClosingMagazzinieri", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' NumeroColli is independent of NumColli, as noted above.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumeroColli", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroColli", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' CheckNome is sent as an Int, whatever its name suggests. A Boolean in the row would
			' be converted to a number when sent.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CheckNome", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "CheckNome", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodVetInt", Global.System.Data.SqlDbType.Char, 3, Global.System.Data.ParameterDirection.Input, 0, 0, "CodVetInt", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' RifOfferta keeps at most 20 characters.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RifOfferta", Global.System.Data.SqlDbType.VarChar, 20, Global.System.Data.ParameterDirection.Input, 0, 0, "RifOfferta", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TipoEvento", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "TipoEvento", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TipoDomicilio", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "TipoDomicilio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Richieste keeps at most 255 characters. Longer text is cut, unlike Note, which has
			' no fixed limit.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Richieste", Global.System.Data.SqlDbType.VarChar, 255, Global.System.Data.ParameterDirection.Input, 0, 0, "Richieste", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumRate", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumRate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' DataRate is sent as text up to 255 characters, not as a date. Whatever format the
			' row holds is stored unchanged and is not checked as a date.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataRate", Global.System.Data.SqlDbType.VarChar, 255, Global.System.Data.ParameterDirection.Input, 0, 0, "DataRate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataConferma", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataConferma", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Cons1 to Cons9 are nine identical Char(2) parameters, each bound to its own column.
			' A one-character value is padded with one space.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons1", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons2", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons3", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons3", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons4", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons4", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons5", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons5", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons6", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons6", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons7", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons7", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons8", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons8", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons9", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons9", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' SpeseTrasporto follows the same Money rounding as the other amount columns.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeseTrasporto", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeseTrasporto", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' SqlClient binds parameters by name, not by position in this collection. Each name
			' must match its placeholder in CommandText exactly, while the order of the Add calls
			' does not matter.
			Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Trasportato", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "Trasportato", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Insert and update send the Current version of each column. The update also carries
			' Original values for the key and the DataModifica check.
			Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand
			' The update command is bound to the same connection as the other two write commands.
			Me._adapter.UpdateCommand.Connection = Me.Connection
			' The row is written only if its ID equals the original ID and DataModifica still
			' holds the value read earlier, with both values NULL counting as a match. If another
			' writer saved a different DataModifica in between, no row is affected and
			' DataAdapter.Update raises DBConcurrencyException instead of overwriting.
			' DataModifica is the only column compared, so a concurrent change that leaves it as
			' it was is overwritten. The trailing SELECT in the same batch re-reads the saved row
			' so its stored values flow back into the DataRow.
			Me._adapter.UpdateCommand.CommandText = "UPDATE [DocumentoDiVendita] SET [Prefisso] = @Prefisso, [NumDoc] = @NumDoc, [Dat"& _ 
				"aDoc] = @DataDoc, [DataModifica] = @DataModifica, [LoginModifica] = @LoginModifi"& _ 
				"ca, [NumOr] = @NumOr, [DataOr] = @DataOr, [DataConsegna] = @DataConsegna, [IDRifO"& _ 
				"rdine] = @IDRifOrdine, [IDTipo] = @IDTipo, [Annullato] = @Annullato, [CodNATDoc]"& _ 
				" = @CodNATDoc, [CodConsegna] = @CodConsegna, [Calculated] = @Calculated, [RAEE] "& _ 
				"= @RAEE, [CodRaee] = @CodRaee, [ALaCarico] = @ALaCarico, [Stampato] = @Stampato,"& _ 
				" [Unione] = @Unione, [CodVet] = @CodVet, [Vettore1] = @Vettore1, [Vettore2] = @Ve"& _ 
				"ttore2, [Incaricato] = @Incaricato, [DataOraAcc] = @DataOraAcc, [NumColli] = @Num"& _ 
				"Colli, [Peso] = @Peso, [Note] = @Note, [PercLivello] = @PercLivello, [PercLabel]"& _ 
				" = @PercLabel, [ImportoTotale] = @ImportoTotale, [CodCliente] = @CodCliente, [Nom"& _ 
				"eVettoreCreatePDA] = @NomeVettoreCreatePDA, [DataOraVettoreCreatePDA] = @DataOraV"& _ 
				"ettoreCreatePDA, [NomeVettoreClosedPDA] = @NomeVettoreClosedPDA, [DataOraVettoreC"& _ 
				"losedPDA] = @DataOraVettoreClosedPDA, [DataOraVettoreClosingPDA] = @DataOraVettor"& _ 
				"eClosingPDA, [NomeVettoreCollectedPDA] = @NomeVettoreCollectedPDA, [DataOraVetto"& _ 
				"reCollectedPDA] = @DataOraVettoreCollectedPDA, [NomeMagazzinierePicking] = @NomeM"& _ 
				"agazzinierePicking, [DataOraMagazzinieriPicking] = @DataOraMagazzinieriPicking, [D"& _ 
				"ataOraClosingMagazzinieri] = @DataOraClosingMagazzinieri, [NumeroColli] = @Numero"& _ 
				"Colli, [CheckNome] = @CheckNome, [CodVetInt] = @CodVetInt, [RifOfferta] = @RifOff"& _ 
				"erta, [TipoEvento] = @TipoEvento, [TipoDomicilio] = @TipoDomicilio, [Richieste] ="& _ 
				" @Richieste, [NumRate] = @NumRate, [DataRate] = @DataRate, [DataConferma] = @Data"& _ 
				"Conferma, [Cons1] = @Cons1, [Cons2] = @Cons2, [Cons3] = @Cons3, [Cons4] = @Cons4,"& _ 
				" [Cons5] = @Cons5, [Cons6] = @Cons6, [Cons7] = @Cons7, [Cons8] = @Cons8, [Cons9] "& _ 
				"= @Cons9, [SpeseTrasporto] = @SpeseTrasporto, [Trasportato] = @Trasportato WHERE"& _ 
				" (([ID] = @Original_ID)) AND ((@IsNull_DataModifica = 1 AND [DataModifica] IS NUL"& _ 
				"L) OR ([DataModifica] = @Original_DataModifica)); SELECT ID AS IDT, Prefisso, Num"& _ 
				"Doc, DataDoc, DataModifica, LoginModifica, NumOr, DataOr, DataConsegna, IDRifOrdi"& _ 
				"ne, IDTipo, Annullato, CodNATDoc, CodConsegna, Calculated, RAEE, CodRaee, ALaCari"& _ 
				"co, Stampato, Unione, CodVet, Vettore1, Vettore2, Incaricato, DataOraAcc, NumColl"& _ 
				"i, Peso, Note, PercLivello, PercLabel, ImportoTotale, CodCliente, NomeVettoreCrea"& _ 
				"tePDA, DataOraVettoreCreatePDA, NomeVettoreClosedPDA, DataOraVettoreClosedPDA, Da"& _ 
				"taOraVettoreClosingPDA, NomeVettoreCollectedPDA, DataOraVettoreCollectedPDA, Nome"& _ 
				"MagazzinierePicking, DataOraMagazzinieriPicking, DataOraClosingMagazzinieri, Nume"& _ 
				"roColli, CheckNome, CodVetInt, RifOfferta, TipoEvento, TipoDomicilio, Richieste, "& _ 
				"NumRate, DataRate, DataConferma, Cons1, Cons2, Cons3, Cons4, Cons5, Cons6, Cons7,"& _ 
				" Cons8, Cons9, SpeseTrasporto, Trasportato FROM DocumentoDiVendita WHERE (ID = @I"& _ 
				"DT)"
			' The SqlCommand default for UpdatedRowSource is Both, so the first row of the
			' trailing SELECT is copied back into the DataRow. That includes DataModifica as the
			' server stored it, after datetime rounding, so the next update compares against the
			' stored value rather than the one set locally.
			Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
			' The update's parameters mirror the insert's one for one, with the same names, types
			' and sizes, in the same order. Four more follow that read the Original row version
			' for the WHERE clause and the refresh SELECT.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Prefisso", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Prefisso", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumDoc", Global.System.Data.SqlDbType.Char, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "NumDoc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataDoc", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataDoc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' This is the new DataModifica value that will be written. The concurrency check uses
			' the original one further down.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataModifica", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataModifica", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' LoginModifica is written from the row's current value. Nothing in this command fills
			' it in, so it keeps whatever the caller set or left from the last read.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginModifica", Global.System.Data.SqlDbType.VarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "LoginModifica", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumOr", Global.System.Data.SqlDbType.Char, 10, Global.System.Data.ParameterDirection.Input, 0, 0, "NumOr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOr", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOr", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataConsegna", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataConsegna", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDRifOrdine", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "IDRifOrdine", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDTipo", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "IDTipo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' The SmallInt range limit applies on update as well as on insert.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Annullato", Global.System.Data.SqlDbType.SmallInt, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Annullato", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodNATDoc", Global.System.Data.SqlDbType.SmallInt, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "CodNATDoc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodConsegna", Global.System.Data.SqlDbType.SmallInt, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "CodConsegna", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Calculated", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "Calculated", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RAEE", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "RAEE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' CodRaee is padded or cut to 13 characters on update too.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodRaee", Global.System.Data.SqlDbType.Char, 13, Global.System.Data.ParameterDirection.Input, 0, 0, "CodRaee", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ALaCarico", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "ALaCarico", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Stampato", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "Stampato", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Unione", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "Unione", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodVet", Global.System.Data.SqlDbType.Char, 3, Global.System.Data.ParameterDirection.Input, 0, 0, "CodVet", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Money rounding to four decimal places applies here just as on insert.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Vettore1", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Vettore1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Vettore2", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Vettore2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Incaricato", Global.System.Data.SqlDbType.VarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "Incaricato", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraAcc", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraAcc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumColli", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumColli", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Peso", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "Peso", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Every SET column is written on each save. A large Note is therefore sent in full
			' whenever any column of its row is updated.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Note", Global.System.Data.SqlDbType.VarChar, 2147483647, Global.System.Data.ParameterDirection.Input, 0, 0, "Note", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PercLivello", Global.System.Data.SqlDbType.VarChar, 5, Global.System.Data.ParameterDirection.Input, 0, 0, "PercLivello", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PercLabel", Global.System.Data.SqlDbType.VarChar, 5, Global.System.Data.ParameterDirection.Input, 0, 0, "PercLabel", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ImportoTotale", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "ImportoTotale", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodCliente", Global.System.Data.SqlDbType.VarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, "CodCliente", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomeVettoreCreatePDA", Global.System.Data.SqlDbType.VarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, "NomeVettoreCreatePDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraVettoreCreatePDA", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraVettoreCreatePDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomeVettoreClosedPDA", Global.System.Data.SqlDbType.VarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, "NomeVettoreClosedPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraVettoreClosedPDA", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraVettoreClosedPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraVettoreClosingPDA", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraVettoreClosingPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomeVettoreCollectedPDA", Global.System.Data.SqlDbType.VarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, "NomeVettoreCollectedPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Each NomeVettore and DataOra pair is written together with the rest of the row, even
			' when only one of its values changed.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraVettoreCollectedPDA", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraVettoreCollectedPDA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NomeMagazzinierePicking", Global.System.Data.SqlDbType.VarChar, 100, Global.System.Data.ParameterDirection.Input, 0, 0, "NomeMagazzinierePicking", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraMagazzinieriPicking", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraMagazzinieriPicking", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataOraClosingMagazzinieri", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataOraClosingMagazzinieri", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumeroColli", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumeroColli", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CheckNome", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "CheckNome", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CodVetInt", Global.System.Data.SqlDbType.Char, 3, Global.System.Data.ParameterDirection.Input, 0, 0, "CodVetInt", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' RifOfferta is again limited to 20 characters.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RifOfferta", Global.System.Data.SqlDbType.VarChar, 20, Global.System.Data.ParameterDirection.Input, 0, 0, "RifOfferta", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TipoEvento", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "TipoEvento", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TipoDomicilio", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "TipoDomicilio", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Richieste", Global.System.Data.SqlDbType.VarChar, 255, Global.System.Data.ParameterDirection.Input, 0, 0, "Richieste", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NumRate", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "NumRate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' DataRate stays plain text on update, limited to 255 characters.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataRate", Global.System.Data.SqlDbType.VarChar, 255, Global.System.Data.ParameterDirection.Input, 0, 0, "DataRate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DataConferma", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataConferma", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' The nine ConsN parameters repeat the insert's Char(2) definitions.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons1", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons2", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons3", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons3", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons4", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons4", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons5", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons5", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons6", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons6", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons7", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons7", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons8", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons8", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Cons9", Global.System.Data.SqlDbType.Char, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "Cons9", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SpeseTrasporto", Global.System.Data.SqlDbType.Money, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "SpeseTrasporto", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Trasportato is the last of the current-version parameters. Those below read Original
			' values only.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Trasportato", Global.System.Data.SqlDbType.Bit, 1, Global.System.Data.ParameterDirection.Input, 0, 0, "Trasportato", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' The WHERE clause matches on the ID as it was read. The SourceColumn "ID" resolves to
			' IDT through the mapping.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ID", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
			' The true flag maps the row's original value to a 1 or 0 flag rather than sending it.
			' For example, if DataModifica was NULL when read, @IsNull_DataModifica is 1 and
			' @Original_DataModifica is NULL, so only the IS NULL branch can match. If it held a
			' date, the flag is 0 and the equality branch decides.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DataModifica", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "DataModifica", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
			' The WHERE clause compares the original DataModifica, while the SET writes the
			' current one. A caller that stamps a new DataModifica before saving therefore moves
			' the check forward for the next writer.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DataModifica", Global.System.Data.SqlDbType.DateTime, 8, Global.System.Data.ParameterDirection.Input, 0, 0, "DataModifica", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
			' The refresh SELECT looks the row up by the original ID, the same key the WHERE
			' clause matched. A locally edited IDT value cannot make it re-read a different row.
			Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDT", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
		End Sub
		
		''' <summary>
		''' Only creates and configures the connection. Opening and closing are left to the
		''' adapter's Fill, which opens a closed connection per call.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Private Sub InitConnection()
			' A new SqlConnection per instance. Two adapter instances never share one unless a
			' caller assigns the same connection to both.
			Me._connection = New Global.System.Data.SqlClient.SqlConnection
			' The connection string is read from application settings once per instance, the first
			' time Connection is read. The connection is not opened here.
			Me._connection.ConnectionString = Global.DorvoRio.My.MySettings.Default.DorvoRioConnectionString
		End Sub
		
		''' <summary>
		''' Both read commands are bound to Me.Connection at build time, so a first read of
		''' CommandCollection may also create the connection. Neither command gets the transaction
		''' here. The Transaction setter applies it after building.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Private Sub InitCommandCollection()
			' A VB array with upper bound 1 holds two commands. Slot 0 is the scalar-function read
			' used by Fill and GetDocInfoData, and slot 1 is the stored procedure used by
			' GetDocRicevuto. Changing the order means changing those indexes too.
			Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(1) {}
			' Slot 0 holds a plain text query, built once and reused by every Fill and
			' GetDocInfoData call.
			Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand
			' Bound to the current connection, which a later Connection assignment replaces.
			Me._commandCollection(0).Connection = Me.Connection
			' A SELECT of a scalar function with no FROM clause always returns exactly one row,
			' even when no document has this IDT. Fill therefore adds one row whatever the key.
			' The value may then be NULL.
			Me._commandCollection(0).CommandText = "SELECT dbo.Documenti_GetDocInfo(@IDT) AS docInfo"
			' Text because the read is an inline SELECT of a function, not a procedure call.
			Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
			' SourceColumn is empty because the value comes from the IDT argument of Fill or
			' GetDocInfoData, not from a DataRow. It stays on the parameter between calls until
			' the next call overwrites it.
			Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDT", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Slot 1 holds the stored procedure call used only by GetDocRicevuto.
			Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand
			' This command shares the connection with slot 0 and with the write commands.
			Me._commandCollection(1).Connection = Me.Connection
			' CommandType.StoredProcedure makes CommandText a procedure name, and @IDT is passed
			' as its named parameter.
			Me._commandCollection(1).CommandText = "dbo.Documenti_GetDocRicevuto"
			' With the adapter's default MissingSchemaAction, a result column the procedure
			' returns that DocumentoRicevutoDataTable lacks is added to the table, not rejected.
			Me._commandCollection(1).CommandType = Global.System.Data.CommandType.StoredProcedure
			' As in slot 0, the parameter is filled from the method argument, not from a row, so
			' its SourceColumn is empty.
			Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IDT", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
		End Sub
		
		''' <summary>
		''' Fills the caller's docInfo table from the function read for one IDT and returns the
		''' adapter's row count. For example, with ClearBeforeFill True and three rows already in
		''' the table, the table ends with one row and the call returns 1. With it False, the new
		''' row is added to the existing ones.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overloads Overridable Function Fill(ByVal dataTable As dsDocumentoDiVendita.docInfoDataTable,ByVal IDT As Integer) As Integer
			' SelectCommand is swapped and the parameter value is stored on the shared command on
			' every call. One instance must not serve overlapping calls from different threads.
			Me.Adapter.SelectCommand = Me.CommandCollection(0)
			' The argument is boxed into the shared parameter after the command is chosen and
			' before Fill runs. It stays there until the next call sets it again.
			Me.CommandCollection(0).Parameters(0).Value = CType(IDT,Integer)
			' With ClearBeforeFill False, the rows read here are added to what the table already
			' holds.
			If (Me.ClearBeforeFill = true) Then
				' A table passed as Nothing fails here with NullReferenceException while
				' ClearBeforeFill is True.
				dataTable.Clear
			End If
			' Fill opens the connection if it is closed and closes it again afterwards. A
			' connection that is already open, for example inside a transaction, stays open. The
			' return value is the number of rows added or refreshed.
			Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
			' The count covers only this call's rows, not rows left in the table from earlier
			' fills.
			Return returnValue
		End Function
		
		''' <summary>
		''' Same read as Fill, but into a new docInfo table that is returned to the caller. It suits
		''' callers that hold no table of their own.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overloads Overridable Function GetDocInfoData(ByVal IDT As Integer) As dsDocumentoDiVendita.docInfoDataTable
			' Selecting command 0 also leaves SelectCommand pointing at it after the call returns.
			' The next read method re-selects its own command before filling.
			Me.Adapter.SelectCommand = Me.CommandCollection(0)
			' Setting the value here overwrites whatever an earlier Fill left on the shared
			' parameter.
			Me.CommandCollection(0).Parameters(0).Value = CType(IDT,Integer)
			' A new table is built on every call, so ClearBeforeFill has no effect here.
			Dim dataTable As dsDocumentoDiVendita.docInfoDataTable = New dsDocumentoDiVendita.docInfoDataTable
			' The row count Fill returns is dropped. Callers see the result only through the
			' returned table, which holds one row as described for the function read.
			Me.Adapter.Fill(dataTable)
			' The caller owns the returned table. This instance keeps no reference to it.
			Return dataTable
		End Function
		
		''' <summary>
		''' Runs the stored procedure for one IDT and returns its rows in a new
		''' DocumentoRicevutoDataTable.
		''' </summary>
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overloads Overridable Function GetDocRicevuto(ByVal IDT As Integer) As dsDocumentoDiVendita.DocumentoRicevutoDataTable
			' The second command runs the stored procedure. The same shared-adapter rule applies
			' as for Fill.
			Me.Adapter.SelectCommand = Me.CommandCollection(1)
			' The procedure's @IDT parameter gets the argument just before the adapter runs it.
			Me.CommandCollection(1).Parameters(0).Value = CType(IDT,Integer)
			' A new table on every call means ClearBeforeFill does not apply. A procedure that
			' returns no rows yields an empty table, not Nothing.
			Dim dataTable As dsDocumentoDiVendita.DocumentoRicevutoDataTable = New dsDocumentoDiVendita.DocumentoRicevutoDataTable
			' The connection is opened and closed around this call when it starts closed, the same
			' as in Fill. SelectCommand stays on the stored procedure until another read method
			' switches it.
			Me.Adapter.Fill(dataTable)
			' Rows come back in the order the procedure returns them. The adapter adds no sorting.
			Return dataTable
		End Function
	End Class
	
End Namespace
