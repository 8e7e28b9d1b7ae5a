' Maintains web groups for the configured web client: a group row in GruppoWeb, the group's stores
' in GruppoWebNegozio and its brands in GruppoWebMarchio. The group grid loads when the form is
' shown, and selecting a group reloads the store and brand grids, where each row has a Scelto flag
' built from that group's links. A modificato column on each group row records edits, and in
' Sequenza the value 99 marks an entry with no position. Saving first upserts every flagged group
' and then rewrites the current group's links by deleting them and inserting the chosen rows
' again. Each save runs in a transaction scope on a new connection and reuses the commands that
' initCmd builds once.
Imports Janus.Windows.GridEX
Imports DorvoRio.fendalia.common

Public Class frmGruppiNegozi

    ''' <summary>
    ''' Both filter conditions are built in the constructor and reused. fcNome gets a new Value1
    ''' before each duplicate-name count. fcSequenza limits aggregates to Sequenza values 1 to 98,
    ''' so the 99 placeholder never counts as a real position.
    ''' </summary>
    Private fcSequenza As GridEXFilterCondition
    Private fcNome As GridEXFilterCondition

    ''' <summary>
    ''' These commands are created once by initCmd and kept for the life of the form. Each caller
    ''' sets every parameter value and assigns a fresh connection before executing, so no value from
    ''' an earlier call is relied on.
    ''' </summary>
    Private cmdAggiungiGruppo As Data.Common.DbCommand
    Private cmdModificaGruppo As Data.Common.DbCommand
    Private cmdRimuoviGruppo As Data.Common.DbCommand
    Private cmdAggiungiNegozi As Data.Common.DbCommand
    Private cmdRimuoviNegozi As Data.Common.DbCommand
    Private cmdAggiungiMarchi As Data.Common.DbCommand
    Private cmdRimuoviMarchi As Data.Common.DbCommand

    ''' <summary>
    ''' Must run before any save or delete method, because those methods only fill in parameter
    ''' values on these commands. Each command's parameters are added in the order they appear in
    ''' its SQL text.
    ''' </summary>
    Private Sub initCmd()

        Me.cmdAggiungiGruppo = MyCastDB.NuovoCommand("INSERT INTO [GruppoWeb]([Gruppo],[Cliente],[Descrizione],[Sequenza])VALUES (@Gruppo,@Cliente,@Descrizione,@Sequenza)")
        Me.cmdAggiungiGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 20))
        Me.cmdAggiungiGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))
        Me.cmdAggiungiGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 50))
        Me.cmdAggiungiGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Sequenza", MyCastDB.tipiDati.Intero, 50))

        Me.cmdAggiungiNegozi = MyCastDB.NuovoCommand("INSERT INTO [GruppoWebNegozio]([Gruppo],[Cliente],[Negozio],[Sequenza]) VALUES (@Gruppo,@Cliente,@Negozio,@Sequenza)")
        Me.cmdAggiungiNegozi.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 20))
        Me.cmdAggiungiNegozi.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))
        Me.cmdAggiungiNegozi.Parameters.Add(MyCastDB.NuovoParametro("@Negozio", MyCastDB.tipiDati.Testo, 10))
        Me.cmdAggiungiNegozi.Parameters.Add(MyCastDB.NuovoParametro("@Sequenza", MyCastDB.tipiDati.Intero, 50))

        Me.cmdAggiungiMarchi = MyCastDB.NuovoCommand("INSERT INTO  [GruppoWebMarchio]([Gruppo],[Cliente],[Marchio]) VALUES (@Gruppo,@Cliente,@Marchio)")
        Me.cmdAggiungiMarchi.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 20))
        Me.cmdAggiungiMarchi.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))
        Me.cmdAggiungiMarchi.Parameters.Add(MyCastDB.NuovoParametro("@Marchio", MyCastDB.tipiDati.Testo, 5))

        ' Used as the first half of an upsert: salvaGruppi and salva try this UPDATE, and only if
        ' it affects zero rows do they run cmdAggiungiGruppo.
        Me.cmdModificaGruppo = MyCastDB.NuovoCommand("UPDATE [GruppoWeb] SET [Descrizione]=@Descrizione,[Sequenza]=@Sequenza  WHERE [Gruppo]=@Gruppo AND [Cliente]=@Cliente ")
        Me.cmdModificaGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 50))
        Me.cmdModificaGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Sequenza", MyCastDB.tipiDati.Intero, 50))
        Me.cmdModificaGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 20))
        Me.cmdModificaGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))

        Me.cmdRimuoviGruppo = MyCastDB.NuovoCommand("DELETE FROM [GruppoWeb] WHERE Gruppo = @Gruppo AND Cliente = @Cliente")
        Me.cmdRimuoviGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 20))
        Me.cmdRimuoviGruppo.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))

        ' cmdRimuoviNegozi and cmdRimuoviMarchi remove every link of one group for one client.
        ' salva uses them before inserting the chosen rows again, and cancella uses them before
        ' deleting the group itself.
        Me.cmdRimuoviNegozi = MyCastDB.NuovoCommand("DELETE FROM [GruppoWebNegozio] WHERE Gruppo = @Gruppo AND Cliente = @Cliente")
        Me.cmdRimuoviNegozi.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 20))
        Me.cmdRimuoviNegozi.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))

        Me.cmdRimuoviMarchi = MyCastDB.NuovoCommand("DELETE FROM [GruppoWebMarchio] WHERE Gruppo = @Gruppo AND Cliente = @Cliente")
        Me.cmdRimuoviMarchi.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 20))
        Me.cmdRimuoviMarchi.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))

    End Sub

    ''' <summary>
    ''' Fills the group grid with every GruppoWeb row for the given client. A Nothing client is sent
    ''' as an empty string. Any failure is ignored and the grid keeps its previous data source.
    ''' </summary>
    Private Sub caricaGruppi(ByVal cliente As String)

        Dim cmd As Data.Common.DbCommand = MyCastDB.NuovoCommand()
        Dim dt As New DataTable("Gruppi")
        Dim adp As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)
        Dim ds As New DataSet()

        Try

            cmd.CommandText = "SELECT [Gruppo],[Cliente],[Descrizione],[Sequenza] FROM [GruppoWeb] " + _
                             "WHERE [Cliente] = @Cliente"
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))
            ' The value is assigned after the parameter is added, because the parameter is looked
            ' up by name in the collection.
            cmd.Parameters("@Cliente").Value = If(cliente, String.Empty)

            ' The adapter was created around cmd before the connection existed. Assigning
            ' cmd.Connection here, inside the Using, is what lets Fill run on the open connection,
            ' which is then closed once the grid is bound.
            Using cn As Data.Common.DbConnection = SQLDatabase.getNewOpenConnection()
                cmd.Connection = cn
                adp.Fill(dt)
                Me.grdGruppo.DataSource = dt
            End Using

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Loads every exportable store and marks the ones linked to the given group, so the grid holds
    ''' both chosen and unchosen stores. On failure it clears the grid, logs the error and shows a
    ''' message.
    ''' </summary>
    Private Sub caricaNegozi(ByVal cliente As String, ByVal gruppo As String)

        Dim cmd As Data.Common.DbCommand = MyCastDB.NuovoCommand()
        Dim dt As New DataTable("Gruppi")
        Dim adp As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)
        Dim ds As New DataSet()

        Try
            ' The inner query reduces GruppoWebNegozio to this group's links. The LEFT JOIN keeps
            ' stores with no link: their Sequenza becomes 99 and Scelto becomes 0. A store is
            ' listed when ExportWeb is 1 or NULL. Ordering by Sequenza puts chosen stores first,
            ' in their saved order, and unchosen ones (99) last. For example, stored links A=1 and
            ' C=2 plus an unlinked B give A, C, B.
            cmd.CommandText = "SELECT  Cliente.RagioneSociale, Negozio.IDNegozio AS Negozio, Negozio.Descrizione, Negozio.Citta, Negozio.Telefono, " + _
                              "Negozio.Referente, ISNULL(NegoziGruppi.Sequenza, 99) AS Sequenza, " + _
                              "CASE ISNULL(NegoziGruppi.Negozio,'0') WHEN '0' THEN 0 ELSE 1 END AS Scelto  " + _
                              "FROM Negozio INNER JOIN Cliente ON Negozio.IDCliente = Cliente.IDCliente " + _
                              "LEFT OUTER JOIN (SELECT Negozio, Sequenza FROM GruppoWebNegozio " + _
                                               "WHERE (Gruppo = @Gruppo) " + _
                                               "AND (Cliente = @Cliente)) AS NegoziGruppi ON Negozio.IDNegozio = NegoziGruppi.Negozio " + _
                              "WHERE(ISNULL(Negozio.ExportWeb, 1) = 1) ORDER BY Sequenza"
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 20))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))
            cmd.Parameters("@Gruppo").Value = If(gruppo, String.Empty)
            cmd.Parameters("@Cliente").Value = If(cliente, String.Empty)

            Using cn As Data.Common.DbConnection = SQLDatabase.getNewOpenConnection()
                cmd.Connection = cn
                adp.Fill(dt)
                Me.grdNegozi.DataSource = dt
            End Using

        Catch ex As Exception
            Me.grdNegozi.DataSource = Nothing
            MyLog.SystemError("frmGrpNegozi", "Errore in caricamento Negozi", ex)
            frmMsgBox.MostraMessaggio("Errore nel caricamento dei negozi.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Works the same way as caricaNegozi, but for brands: every Desvar row whose Chiave is 'MAR'
    ''' is listed. Scelto is 1 only when GruppoWebMarchio links that Codice to the given group and
    ''' client.
    ''' </summary>
    Private Sub caricaMarchi(ByVal cliente As String, ByVal gruppo As String)

        Dim cmd As Data.Common.DbCommand = MyCastDB.NuovoCommand()
        Dim dt As New DataTable("Gruppi")
        Dim adp As Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)
        Dim ds As New DataSet()
        Try

            cmd.CommandText = "SELECT Desvar.Codice, Desvar.Descrizione, " + _
                              "CASE ISNULL(MarchiGruppi.Marchio,'0') WHEN '0' THEN 0 ELSE 1 END AS Scelto  " + _
                              "FROM Desvar LEFT OUTER JOIN (SELECT Marchio FROM GruppoWebMarchio " + _
                                                           "WHERE (Gruppo = @Gruppo) AND (Cliente = @Cliente)) AS MarchiGruppi " + _
                              "ON Desvar.Codice = MarchiGruppi.Marchio  " + _
                              "WHERE(Desvar.Chiave='MAR')"
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 20))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))
            cmd.Parameters("@Gruppo").Value = If(gruppo, String.Empty)
            cmd.Parameters("@Cliente").Value = If(cliente, String.Empty)

            Using cn As Data.Common.DbConnection = SQLDatabase.getNewOpenConnection()
                cmd.Connection = cn
                adp.Fill(dt)
                Me.grdMarchi.DataSource = dt
            End Using

        Catch ex As Exception
            Me.grdMarchi.DataSource = Nothing
            MyLog.SystemError("frmGrpNegozi", "Errore in caricamento Marchi", ex)
            frmMsgBox.MostraMessaggio("Errore nel caricamento dei marchi.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Registers the form and its child controls with the visual style manager held on frmDorvoRio.
    ''' </summary>
    Private Sub frmGruppiNegozi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    ''' <summary>
    ''' Groups are loaded on Shown rather than in the constructor, so the grid fills only once the
    ''' form is displayed, always for the configured web client code.
    ''' </summary>
    Private Sub frmGruppiNegozi_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        caricaGruppi(Manager.CFGManager.CodiceClienteWeb)
    End Sub

    ''' <summary>
    ''' Before closing, the sum of modificato over all group rows tells whether anything was edited.
    ''' For example, two flagged rows give 2, which is greater than 0, so the user is asked whether
    ''' to save.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click

        If (CInt(Me.grdGruppo.GetTotal(Me.grdGruppo.RootTable.Columns("modificato"), AggregateFunction.Sum)) > 0) Then
            If frmMsgBox.MostraMessaggio("Alcuni dati sono stati modificati/inseriti." + ControlChars.NewLine + _
                               "Vuoi salvare i nuovi dati?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then

                ' AndAlso means salva runs only if salvaGruppi succeeded. salva writes the links
                ' of the current row's group only. The form closes with Abort whatever the user
                ' answers and whether or not the save worked.
                If Not (Me.salvaGruppi(CStr(Me.grdGruppo.GetRow.Cells("Cliente").Value)) AndAlso _
                   Me.salva(CStr(Me.grdGruppo.GetRow.Cells("Cliente").Value), CStr(Me.grdGruppo.GetRow.Cells("Gruppo").Value))) Then
                    frmMsgBox.MostraMessaggio("Errore nel salvataggio dei dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If

            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs before a new group row is committed. The count uses fcNome, set to the typed name, so
    ''' it counts existing rows whose Gruppo equals that name; a count of 1 or more cancels the
    ''' insert.
    ''' </summary>
    Private Sub grdGruppo_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdGruppo.AddingRecord

        Dim nome As String = CStr(Me.grdGruppo.GetValue("Gruppo"))
        Me.fcNome.Value1 = nome

        If (CInt(Me.grdGruppo.GetTotal(Me.grdGruppo.RootTable.Columns("Gruppo"), AggregateFunction.Count, fcNome)) >= 1) Then
            frmMsgBox.MostraMessaggio("Nome Gruppo già presente!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            e.Cancel = True
        Else
            ' A value of 99 (the constructor default) or 0 means no position was typed. The new
            ' group then gets one more than the highest Sequenza value. Any other typed value
            ' is kept.
            If Not ((CInt(Me.grdGruppo.GetValue("Sequenza")) <> 99 AndAlso CInt(Me.grdGruppo.GetValue("Sequenza")) <> 0)) Then
                ' Example: existing positions 1, 2 and 3 with nothing typed (99) give Max 3, so
                ' the new group gets 4. While the new row is still uncommitted, Max reflects the
                ' stored rows.
                Me.grdGruppo.SetValue(Me.grdGruppo.RootTable.Columns("Sequenza"), CInt(Me.grdGruppo.GetTotal(Me.grdGruppo.RootTable.Columns("Sequenza"), AggregateFunction.Max)) + 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only Descrizione and Sequenza edits flag the row; salvaGruppi later writes flagged rows, and
    ''' Annulla uses the flag to ask about saving.
    ''' </summary>
    Private Sub grdGruppo_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdGruppo.CellValueChanged
        Select Case e.Column.Key

            Case "Descrizione"
                Me.grdGruppo.SetValue("modificato", 1)

            Case "Sequenza"
                Me.grdGruppo.SetValue("modificato", 1)

        End Select

    End Sub
    ''' <summary>
    ''' Makes the newly added group the current row.
    ''' </summary>
    Private Sub grdGruppo_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGruppo.RecordAdded
        Me.grdGruppo.MoveLast()
    End Sub

    ''' <summary>
    ''' The current group's Cliente and Gruppo key both detail queries. The cell values go through
    ''' DBNull2STR before being passed, and each loader turns Nothing into an empty string.
    ''' </summary>
    Private Sub grdGruppo_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGruppo.SelectionChanged

        caricaNegozi(DBNull2STR(Me.grdGruppo.CurrentRow.Cells("Cliente").Value), DBNull2STR(Me.grdGruppo.CurrentRow.Cells("Gruppo").Value))
        caricaMarchi(DBNull2STR(Me.grdGruppo.CurrentRow.Cells("Cliente").Value), DBNull2STR(Me.grdGruppo.CurrentRow.Cells("Gruppo").Value))

    End Sub

    ''' <summary>
    ''' Keeps store positions consistent with the check box. Unchecking parks the store at 99, which
    ''' sorts it last and leaves it out of fcSequenza. Checking a parked store moves it to the end
    ''' of the chosen ones. Either change flags the current group as modified.
    ''' </summary>
    Private Sub grdNegozi_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdNegozi.CellValueChanged

        Dim negozio As String

        Select Case e.Column.Key

            Case "Scelto"

                negozio = CStr(Me.grdNegozi.GetValue("Negozio"))

                If (CInt(Me.grdNegozi.GetValue("Scelto")) = 0) Then
                    Me.grdNegozi.SetValue("Sequenza", 99)
                Else
                    If CInt(Me.grdNegozi.GetValue("Sequenza")) = 99 Then
                        ' fcSequenza limits Max to chosen positions. Example: chosen stores at 1,
                        ' 2 and 3 plus unchosen ones at 99 give Max 3, so the newly checked store
                        ' gets 4.
                        Me.grdNegozi.SetValue("Sequenza", CInt(Me.grdNegozi.GetTotal(Me.grdNegozi.RootTable.Columns("Sequenza"), AggregateFunction.Max, fcSequenza)) + 1)
                    End If
                End If

                ' Commits the grid edit at once so the changed Scelto and Sequenza are in the data
                ' before any later aggregate or save reads them.
                Me.grdNegozi.UpdateData()
                Me.grdGruppo.SetValue("modificato", 1)

            Case "Sequenza"
                Me.grdGruppo.SetValue("modificato", 1)


        End Select

    End Sub

    ''' <summary>
    ''' Runs before a Sequenza edit is accepted. On an unchosen store the edit is undone by
    ''' restoring the initial value, which keeps it at 99. On a chosen store the other positions are
    ''' shifted first, so the list stays gap-free.
    ''' </summary>
    Private Sub grdNegozi_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles grdNegozi.UpdatingCell

        Select Case e.Column.Key

            Case "Sequenza"

                If CInt(Me.grdNegozi.GetValue("Scelto")) = 0 Then
                    e.Value = e.InitialValue
                Else
                    Me.aggiornaSequenza(Me.grdNegozi, CInt(e.InitialValue), CInt(e.Value))

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Commits a brand's Scelto toggle and flags the current group as modified. It then uses Find
    ''' on the saved Codice to make the toggled brand the current row again.
    ''' </summary>
    Private Sub grdMarchi_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdMarchi.CellValueChanged

        Dim codice As String
        Select Case e.Column.Key

            Case "Scelto"

                codice = CStr(Me.grdMarchi.GetValue("Codice"))
                Me.grdMarchi.UpdateData()
                Me.grdGruppo.SetValue("modificato", 1)
                Me.grdMarchi.Find(Me.grdMarchi.RootTable.Columns("Codice"), ConditionOperator.Equal, codice, 0, 1)

        End Select

    End Sub

    ''' <summary>
    ''' Upserts every group row flagged in modificato under the given client, all in one
    ''' transaction. It returns False if an insert affects no row. It also returns False after
    ''' logging any exception. A return before scope.Complete leaves the scope incomplete, so the
    ''' transaction is rolled back and the flags stay set.
    ''' </summary>
    Private Function salvaGruppi(ByVal cliente As String) As Boolean

        Try
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)

                Using cn As Data.Common.DbConnection = SQLDatabase.getNewOpenConnection()

                    Dim rows() As Janus.Windows.GridEX.GridEXRow = Me.grdGruppo.GetDataRows()
                    Dim row As Janus.Windows.GridEX.GridEXRow

                    For i As Integer = 0 To rows.Length - 1
                        row = rows(i)
                        ' Unflagged rows are skipped, so groups the user did not edit are not
                        ' written.
                        If CInt(row.Cells("modificato").Value) = 1 Then
                            Me.cmdModificaGruppo.Parameters("@Descrizione").Value = CStr(row.Cells("Descrizione").Value)
                            Me.cmdModificaGruppo.Parameters("@Sequenza").Value = CInt(row.Cells("Sequenza").Value)
                            Me.cmdModificaGruppo.Parameters("@Gruppo").Value = CStr(row.Cells("Gruppo").Value)
                            Me.cmdModificaGruppo.Parameters("@Cliente").Value = cliente
                            Me.cmdModificaGruppo.Connection = cn
                            ' Zero affected rows means no stored group has this Gruppo and Cliente
                            ' yet, so the row is inserted instead.
                            If (Me.cmdModificaGruppo.ExecuteNonQuery() = 0) Then
                                Me.cmdAggiungiGruppo.Parameters("@Gruppo").Value = CStr(row.Cells("Gruppo").Value)
                                Me.cmdAggiungiGruppo.Parameters("@Cliente").Value = cliente
                                Me.cmdAggiungiGruppo.Parameters("@Descrizione").Value = CStr(row.Cells("Descrizione").Value)
                                Me.cmdAggiungiGruppo.Parameters("@Sequenza").Value = CInt(row.Cells("Sequenza").Value)
                                Me.cmdAggiungiGruppo.Connection = cn
                                If (Me.cmdAggiungiGruppo.ExecuteNonQuery() = 0) Then
                                    Return False
                                End If
                            End If

                        End If
                    Next
                    
                End Using
                
                scope.Complete()

            End Using

            ' Cleared only after the commit, so the next save skips these rows unless they are
            ' edited again.
            For Each rowG As Janus.Windows.GridEX.GridEXRow In Me.grdGruppo.GetDataRows()
                If CInt(rowG.Cells("modificato").Value) = 1 Then
                    rowG.BeginEdit()
                    rowG.Cells("modificato").Value = 0
                    rowG.EndEdit()
                End If
            Next

            Return True
        Catch ex As Exception
            MyLog.SystemError("frmGrpNegozi", "Errore in salvataggio Gruppi ", ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Saves the current group in one transaction: it upserts its description and position, then
    ''' replaces all its store links and brand links with the rows whose Scelto is 1. Returns True
    ''' only when the scope completes. If the group insert affects no row, or any exception occurs,
    ''' nothing done inside the scope is kept.
    ''' </summary>
    Private Function salva(ByVal cliente As String, ByVal gruppo As String) As Boolean

        Try
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                Using cn As Data.Common.DbConnection = SQLDatabase.getNewOpenConnection()

                    ' The description and position come from the group grid's current row, while
                    ' the group and client keys come from the arguments, so callers pass that same
                    ' row's keys.
                    Me.cmdModificaGruppo.Parameters("@Descrizione").Value = CStr(Me.grdGruppo.GetValue("Descrizione"))
                    Me.cmdModificaGruppo.Parameters("@Sequenza").Value = CInt(Me.grdGruppo.GetValue("Sequenza"))
                    Me.cmdModificaGruppo.Parameters("@Gruppo").Value = gruppo
                    Me.cmdModificaGruppo.Parameters("@Cliente").Value = cliente
                    Me.cmdModificaGruppo.Connection = cn
                    If (Me.cmdModificaGruppo.ExecuteNonQuery() = 0) Then
                        Me.cmdAggiungiGruppo.Parameters("@Gruppo").Value = gruppo
                        Me.cmdAggiungiGruppo.Parameters("@Cliente").Value = cliente
                        Me.cmdAggiungiGruppo.Parameters("@Descrizione").Value = CStr(Me.grdGruppo.GetValue("Descrizione"))
                        Me.cmdAggiungiGruppo.Parameters("@Sequenza").Value = CInt(Me.grdGruppo.GetValue("Sequenza"))
                        Me.cmdAggiungiGruppo.Connection = cn
                        If (Me.cmdAggiungiGruppo.ExecuteNonQuery() = 0) Then
                            Return False
                        End If
                    End If

                    ' Delete-then-insert replaces the link set as a whole. Unchecked stores
                    ' disappear simply because they are not inserted again.
                    Me.cmdRimuoviNegozi.Connection = cn
                    Me.cmdRimuoviNegozi.Parameters("@Gruppo").Value = gruppo
                    Me.cmdRimuoviNegozi.Parameters("@Cliente").Value = cliente
                    Me.cmdRimuoviNegozi.ExecuteNonQuery()

                    Me.cmdAggiungiNegozi.Connection = cn
                    Dim rowsN() As Janus.Windows.GridEX.GridEXRow = Me.grdNegozi.GetDataRows()
                    Dim rowN As Janus.Windows.GridEX.GridEXRow

                    For i As Integer = 0 To rowsN.Length - 1
                        rowN = rowsN(i)
                        If (CInt(rowN.Cells("Scelto").Value) = 1) Then
                            Me.cmdAggiungiNegozi.Parameters("@Gruppo").Value = gruppo
                            Me.cmdAggiungiNegozi.Parameters("@Cliente").Value = cliente
                            Me.cmdAggiungiNegozi.Parameters("@Negozio").Value = CStr(rowN.Cells("Negozio").Value)
                            ' Each store keeps the grid's Sequenza, so chosen stores are saved
                            ' with the positions shown, for example 1, 2 and 3.
                            Me.cmdAggiungiNegozi.Parameters("@Sequenza").Value = CInt(rowN.Cells("Sequenza").Value)
                            Me.cmdAggiungiNegozi.ExecuteNonQuery()
                        End If

                    Next

                    ' Brand links are replaced the same way as store links. GruppoWebMarchio
                    ' stores no position, only the brand Codice.
                    Me.cmdRimuoviMarchi.Connection = cn
                    Me.cmdRimuoviMarchi.Parameters("@Gruppo").Value = gruppo
                    Me.cmdRimuoviMarchi.Parameters("@Cliente").Value = cliente
                    Me.cmdRimuoviMarchi.ExecuteNonQuery()

                    Me.cmdAggiungiMarchi.Connection = cn
                    Dim rowsM() As Janus.Windows.GridEX.GridEXRow = Me.grdMarchi.GetDataRows()
                    Dim rowM As Janus.Windows.GridEX.GridEXRow

                    For i As Integer = 0 To rowsM.Length - 1
                        rowM = rowsM(i)
                        If (CInt(rowM.Cells("Scelto").Value) = 1) Then
                            Me.cmdAggiungiMarchi.Parameters("@Gruppo").Value = gruppo
                            Me.cmdAggiungiMarchi.Parameters("@Cliente").Value = cliente
                            Me.cmdAggiungiMarchi.Parameters("@Marchio").Value = CStr(rowM.Cells("Codice").Value)
                            Me.cmdAggiungiMarchi.ExecuteNonQuery()
                        End If

                    Next

                End Using

                scope.Complete()

            End Using

            Return True
        Catch ex As Exception
            MyLog.SystemError("frmGrpNegozi", "Errore in salvataggio Gruppo", ex)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Deletes a group and all its links in one transaction. Store and brand links are removed
    ''' before the group row itself, and a failure in any step rolls back all three.
    ''' </summary>
    Private Function cancella(ByVal cliente As String, ByVal gruppo As String) As Boolean
        Try
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                Using cn As Data.Common.DbConnection = SQLDatabase.getNewOpenConnection()

                    Me.cmdRimuoviNegozi.Connection = cn
                    Me.cmdRimuoviNegozi.Parameters("@Gruppo").Value = gruppo
                    Me.cmdRimuoviNegozi.Parameters("@Cliente").Value = cliente
                    Me.cmdRimuoviNegozi.ExecuteNonQuery()

                    Me.cmdRimuoviMarchi.Connection = cn
                    Me.cmdRimuoviMarchi.Parameters("@Gruppo").Value = gruppo
                    Me.cmdRimuoviMarchi.Parameters("@Cliente").Value = cliente
                    Me.cmdRimuoviMarchi.ExecuteNonQuery()

                    Me.cmdRimuoviGruppo.Connection = cn
                    Me.cmdRimuoviGruppo.Parameters("@Gruppo").Value = gruppo
                    Me.cmdRimuoviGruppo.Parameters("@Cliente").Value = cliente
                    Me.cmdRimuoviGruppo.ExecuteNonQuery()

                End Using

                scope.Complete()

            End Using

            Return True
        Catch ex As Exception
            MyLog.SystemError("frmGrpNegozi", "Errore in cancellazione Gruppo", ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saving requires a real record row as the current group, at least one chosen store and at
    ''' least one chosen brand. Scelto is 0 or 1, so its sum counts the chosen rows; for example,
    ''' three checked stores give 3. Unlike Annulla, the form stays open after saving.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If (Not Me.grdGruppo.GetRow() Is Nothing) AndAlso (Me.grdGruppo.GetRow().RowType = RowType.Record) Then

            If (CInt(Me.grdNegozi.GetTotal(Me.grdNegozi.RootTable.Columns("Scelto"), AggregateFunction.Sum)) = 0) Then

                frmMsgBox.MostraMessaggio("Seleziona almeno un negozio!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

            Else
                If (CInt(Me.grdMarchi.GetTotal(Me.grdMarchi.RootTable.Columns("Scelto"), AggregateFunction.Sum)) = 0) Then

                    frmMsgBox.MostraMessaggio("Seleziona almeno un marchio.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                Else
                    ' salvaGruppi writes every flagged group, and salva then rewrites the current
                    ' group's links. Because of AndAlso, salva is skipped when salvaGruppi fails.
                    If Not (Me.salvaGruppi(CStr(Me.grdGruppo.GetRow.Cells("Cliente").Value)) AndAlso _
                            Me.salva(CStr(Me.grdGruppo.GetRow.Cells("Cliente").Value), CStr(Me.grdGruppo.GetRow.Cells("Gruppo").Value))) Then

                        frmMsgBox.MostraMessaggio("Errore nel salvataggio dei dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' InitializeComponent must come first, because the filter conditions and column defaults below
    ''' refer to grid columns it creates.
    ''' </summary>
    Public Sub New()

        ' Inizializzazione componenti
        InitializeComponent()
        Me.initCmd()

        Me.fcNome = New GridEXFilterCondition(Me.grdGruppo.RootTable.Columns("Gruppo"), ConditionOperator.Equal, String.Empty)
        Me.fcSequenza = New GridEXFilterCondition(Me.grdNegozi.RootTable.Columns("Sequenza"), ConditionOperator.Between, 1, 98)

        ' New group rows default to the configured web client. They also default to Sequenza 99,
        ' which AddingRecord reads as no position typed.
        Me.grdGruppo.RootTable.Columns("Cliente").DefaultValue = Manager.CFGManager.CodiceClienteWeb
        Me.grdGruppo.RootTable.Columns("Sequenza").DefaultValue = 99

    End Sub

    ''' <summary>
    ''' The group is deleted from the database first. Only on success is it removed from the grid
    ''' and the remaining groups renumbered, so a failed delete leaves the grid unchanged.
    ''' </summary>
    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click

        If Not Me.grdGruppo.GetRow() Is Nothing AndAlso _
            Me.grdGruppo.GetRow().RowType = RowType.Record AndAlso _
            frmMsgBox.MostraMessaggio("Sei sicuro di voler eliminare il gruppo " + CStr(Me.grdGruppo.GetRow.Cells("Gruppo").Value) + "?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then

            If Not Me.cancella(CStr(Me.grdGruppo.GetRow.Cells("Cliente").Value), CStr(Me.grdGruppo.GetRow.Cells("Gruppo").Value)) Then

                frmMsgBox.MostraMessaggio("Errore nella cancellazione dei dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

            Else
                Me.grdGruppo.GetRow.Delete()
                Me.aggiornaSequenza(Me.grdGruppo)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Renumbers every data row 1, 2, 3 … in the grid's current order, with no exception for 99.
    ''' Example: after deleting the group at 2 from 1, 2, 3, 4, the remaining rows become 1, 2, 3.
    ''' </summary>
    Private Sub aggiornaSequenza(ByVal grd As GridEX)

        Dim contatore As Integer = 0
        Dim row As GridEXRow
        Dim rows() As GridEXRow = grd.GetDataRows()

        For i As Integer = 0 To rows.Length - 1
            row = rows(i)
            contatore += 1
            row.BeginEdit()
            row.Cells("Sequenza").Value = contatore
            row.EndEdit()
        Next
        grd.UpdateData()

    End Sub

    ''' <summary>
    ''' Shifts the other positions so that moving one entry from attuale to nuova leaves a gap-free
    ''' sequence. Rows at 99 are never shifted. When both values are equal nothing changes.
    ''' </summary>
    Private Sub aggiornaSequenza(ByVal grd As GridEX, ByVal attuale As Integer, ByVal nuova As Integer)

        If attuale < nuova Then
            Dim row As GridEXRow
            Dim rows() As GridEXRow = grd.GetDataRows()

            For i As Integer = 0 To rows.Length - 1
                row = rows(i)
                If CInt(row.Cells("Sequenza").Value) <> 99 Then


                    ' Moving down, example 2 to 5: rows at 3, 4 and 5 become 2, 3 and 4, freeing
                    ' 5. A row still holding 2 is outside the range (2, 5] and is not shifted.
                    If CInt(row.Cells("Sequenza").Value) > attuale AndAlso CInt(row.Cells("Sequenza").Value) <= nuova Then

                        row.BeginEdit()
                        row.Cells("Sequenza").Value = CInt(row.Cells("Sequenza").Value) - 1
                        row.EndEdit()

                    End If
                End If
            Next

        ElseIf attuale > nuova Then

            Dim row As GridEXRow
            Dim rows() As GridEXRow = grd.GetDataRows()

            For i As Integer = 0 To rows.Length - 1
                row = rows(i)
                If CInt(row.Cells("Sequenza").Value) <> 99 Then


                    ' Moving up, example 5 to 2: rows at 2, 3 and 4 become 3, 4 and 5, freeing 2.
                    ' The range [2, 5) leaves a row at 5 unshifted.
                    If CInt(row.Cells("Sequenza").Value) >= nuova AndAlso CInt(row.Cells("Sequenza").Value) < attuale Then

                        row.BeginEdit()
                        row.Cells("Sequenza").Value = CInt(row.Cells("Sequenza").Value) + 1
                        row.EndEdit()

                    End If
                End If
            Next

        End If
        grd.UpdateData()

    End Sub
    ''' <summary>
    ''' Shifting applies only to committed record rows. A position typed into the new-row line does
    ''' not move existing groups; AddingRecord assigns that row's position instead.
    ''' </summary>
    Private Sub grdGruppo_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles grdGruppo.UpdatingCell
        Select Case e.Column.Key

            Case "Sequenza"

                If Me.grdGruppo.GetRow().RowType = RowType.Record Then

                    Me.aggiornaSequenza(Me.grdGruppo, CInt(e.InitialValue), CInt(e.Value))

                End If

        End Select
    End Sub

    ''' <summary>
    ''' Reads the database name by opening one connection. If that fails, the name stays empty and
    ''' frmAggiornaNegoziWeb.esportaGruppiNegozi_aDB is still called with it. Its Boolean result
    ''' picks the message shown.
    ''' </summary>
    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click

        Dim db As String = String.Empty


        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Try
                Using cn As Data.Common.DbConnection = SQLDatabase.getNewOpenConnection()
                    db = cn.Database
                End Using
            Catch ex As Exception
            End Try


            If frmAggiornaNegoziWeb.esportaGruppiNegozi_aDB(db) Then
                frmMsgBox.MostraMessaggio("Aggiornamento Gruppi Negozi EFFETTUATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Else
                frmMsgBox.MostraMessaggio("Aggiornamento Gruppi Negozi NON RIUSCITO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Finally
            ' Runs in Finally, so the wait cursor is reset even if the export throws.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
End Class
