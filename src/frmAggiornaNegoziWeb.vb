Imports System.Data.Common
Imports System.Data.SqlClient
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Updates the web site's database (setting cnnWeb): the shops marked for the web (ExportWeb)
''' and the web groups of the site's customer code (CodiceClienteWeb) with their shops and brands.
''' </summary>
Public Class frmAggiornaNegoziWeb

    ''' <summary>
    ''' IDNegozio must stay first: esportaNegozi_aDB drops the first entry to build the SET list and
    ''' keeps it as the key. Each name is used both as a column and as a parameter name, so a column
    ''' added here must exist in the local and in the web Negozio table.
    ''' </summary>
    Private Shared ReadOnly ColonneNegozio As String() = {"IDNegozio", "Descrizione", "Indirizzo", "Citta", "CAP", "Provincia", "Paese", "Telefono", "Fax", "Mail"}

    Private Sub frmAggiornaNegoziWeb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Try
            ' Nothing keeps the connection on its own database; a failure is only logged and
            ' leaves the grid empty.
            grdNegozi.DataSource = LeggiNegoziWeb(Nothing)
            grdNegozi.RetrieveStructure()
        Catch ex As Exception
            MyLog.SystemError("frmAggiornaNegoziWeb", "Errore nella lettura dei negozi", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shops marked for the web, read from the program's database.
    ''' </summary>
    Private Shared Function LeggiNegoziWeb(ByVal db As String) As DataTable
        ' The connection is disposed once Fill returns, so callers get a DataTable with no open
        ' connection behind it. ISNULL makes a shop with no ExportWeb value count as not marked.
        Using cn As DbConnection = ApriSorgente(db)
            Dim dt As New DataTable("Negozio")
            MyCastDB.NuovoDataAdapter(MyCastDB.NuovoCommand("SELECT " & String.Join(", ", ColonneNegozio) & " FROM Negozio WHERE ISNULL(ExportWeb, 0) = 1 ORDER BY IDNegozio", cn)).Fill(dt)
            Return dt
        End Using
    End Function

    ''' <summary>
    ''' Connection to the program's database, on the named database when one is given.
    ''' </summary>
    Private Shared Function ApriSorgente(ByVal db As String) As DbConnection
        Dim cn As DbConnection = SQLDatabase.getNewOpenConnection
        ' The database is switched only when the names differ ignoring case, so "Dorvo" against
        ' "dorvo" keeps the connection as it is.
        If Not String.IsNullOrEmpty(db) AndAlso String.Compare(cn.Database, db, True) <> 0 Then cn.ChangeDatabase(db)
        Return cn
    End Function

    Private Shared Function ApriWeb() As SqlConnection
        ' Thrown before any connection is opened; esportaGruppiNegozi_aDB turns it into False,
        ' Aggiorna shows its message.
        If String.IsNullOrEmpty(CFGManager.cnnWeb) Then Throw New Exception("Connessione al database web non impostata (cnnWeb).")
        Dim cn As New SqlConnection(CFGManager.cnnWeb)
        cn.Open()
        Return cn
    End Function

    Private Shared Function ComandoWeb(ByVal sql As String, ByVal cn As SqlConnection, ByVal tr As SqlTransaction, ByVal riga As DataRow, ByVal colonne As IEnumerable(Of String)) As SqlCommand
        ' Each column c becomes parameter "@c" with the row's value, DBNull included, so the SQL
        ' must name every column as @column. For example, Gruppo is bound as @Gruppo.
        Dim cmd As New SqlCommand(sql, cn, tr)
        For Each c As String In colonne
            cmd.Parameters.AddWithValue("@" & c, riga(c))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Replaces in the web database the rows of the customer code in the table with the local ones.
    ''' </summary>
    Private Shared Sub CopiaTabella(ByVal src As DbConnection, ByVal web As SqlConnection, ByVal tr As SqlTransaction, ByVal tabella As String, ByVal colonne As String())
        ' The local rows are read outside the web transaction; table and column names are
        ' concatenated into the SQL, so they must come from fixed lists like the callers' ones.
        Dim cmdLettura As DbCommand = MyCastDB.NuovoCommand("SELECT " & String.Join(", ", colonne) & " FROM " & tabella & " WHERE Cliente = @Cliente", src)
        cmdLettura.Parameters.Add(MyCastDB.NuovoParametro("@Cliente", MyCastDB.tipiDati.Testo, 20))
        cmdLettura.Parameters("@Cliente").Value = CFGManager.CodiceClienteWeb
        Dim dt As New DataTable
        MyCastDB.NuovoDataAdapter(cmdLettura).Fill(dt)

        ' Delete and inserts share the transaction, so a failed insert also undoes the delete.
        ' When the customer has no local rows, its web rows are simply removed.
        Dim cmdCancella As New SqlCommand("DELETE FROM " & tabella & " WHERE Cliente = @Cliente", web, tr)
        cmdCancella.Parameters.AddWithValue("@Cliente", CFGManager.CodiceClienteWeb)
        cmdCancella.ExecuteNonQuery()
        For Each r As DataRow In dt.Rows
            ' For GruppoWebMarchio this builds INSERT INTO GruppoWebMarchio (Gruppo, Cliente,
            ' Marchio) VALUES (@Gruppo, @Cliente, @Marchio).
            ComandoWeb("INSERT INTO " & tabella & " (" & String.Join(", ", colonne) & ") VALUES (@" & String.Join(", @", colonne) & ")", web, tr, r, colonne).ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Sends the web groups, their shops and brands from the database db to the web database. False
    ''' when it fails (the error is logged).
    ''' </summary>
    Public Shared Function esportaGruppiNegozi_aDB(ByVal db As String) As Boolean
        Try
            Using src As DbConnection = ApriSorgente(db), web As SqlConnection = ApriWeb()
                Using tr As SqlTransaction = web.BeginTransaction
                    CopiaTabella(src, web, tr, "GruppoWeb", {"Gruppo", "Cliente", "Descrizione", "Sequenza"})
                    CopiaTabella(src, web, tr, "GruppoWebNegozio", {"Gruppo", "Cliente", "Negozio", "Sequenza"})
                    CopiaTabella(src, web, tr, "GruppoWebMarchio", {"Gruppo", "Cliente", "Marchio"})
                    ' If any copy throws, Commit is skipped and disposing the transaction rolls it
                    ' back, so the web keeps all three tables as before.
                    tr.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            MyLog.SystemError("frmAggiornaNegoziWeb", "Errore nell'esportazione dei gruppi web", ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the shops marked for the web into the web database: a shop already there is updated,
    ''' a new one inserted.
    ''' </summary>
    Private Shared Sub esportaNegozi_aDB(ByVal db As String)
        Dim negozi As DataTable = LeggiNegoziWeb(db)
        Using web As SqlConnection = ApriWeb()
            Using tr As SqlTransaction = web.BeginTransaction
                ' The columns to update, IDNegozio excluded; it stays only in the WHERE.
                Dim dati As String() = ColonneNegozio.Skip(1).ToArray
                For Each r As DataRow In negozi.Rows
                    ' All ten columns are bound as parameters, IDNegozio included for the WHERE,
                    ' e.g. SET Descrizione = @Descrizione, …, Mail = @Mail WHERE IDNegozio =
                    ' @IDNegozio.
                    Dim aggiorna As SqlCommand = ComandoWeb("UPDATE Negozio SET " & String.Join(", ", dati.Select(Function(c) c & " = @" & c)) & " WHERE IDNegozio = @IDNegozio", web, tr, r, ColonneNegozio)
                    ' No row updated means the shop is not on the web yet. Web shops no longer
                    ' marked locally are left untouched.
                    If aggiorna.ExecuteNonQuery() = 0 Then
                        ComandoWeb("INSERT INTO Negozio (" & String.Join(", ", ColonneNegozio) & ") VALUES (@" & String.Join(", @", ColonneNegozio) & ")", web, tr, r, ColonneNegozio).ExecuteNonQuery()
                    End If
                Next
                ' Unlike the group export, errors are not caught here and reach Aggiorna.
                tr.Commit()
            End Using
        End Using
    End Sub

    Private Sub Aggiorna()
        Dim db As String = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            ' A connection is opened only to learn its database name, so both exports read the
            ' same database.
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                db = cn.Database
            End Using
            ' The shops are committed on their own: a failure here skips the groups, while a group
            ' failure leaves the shops already updated.
            esportaNegozi_aDB(db)
            If esportaGruppiNegozi_aDB(db) Then
                frmMsgBox.MostraMessaggio("Aggiornamento dati WEB EFFETTUATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Else
                frmMsgBox.MostraMessaggio("Aggiornamento Gruppi Negozi NON RIUSCITO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            End If
        Catch ex As Exception
            MyLog.SystemError("frmAggiornaNegoziWeb", "Errore nell'aggiornamento dei negozi web", ex)
            frmMsgBox.MostraMessaggio("Aggiornamento dati WEB NON RIUSCITO: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            ' Restores the cursor whether or not the update succeeded.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiorna.Click
        Aggiorna()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    Private Sub frmAggiornaNegoziWeb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F10 does the same as btnAggiorna; Escape and F4 close the form.
            Case Keys.F10
                Aggiorna()
            Case Keys.Escape, Keys.F4
                Me.Close()
        End Select
    End Sub

End Class
