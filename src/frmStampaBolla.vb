' Implements a dialog for choosing which delivery note (transfer) to print and how to print it. At
' load it fills the sender-shop list, and choosing a sender fills two more lists from
' TrasferimentoT: the sender's documents and its distinct destinations. Picking a destination
' reloads the document list with only that destination's documents. On OK the chosen document is
' loaded through TrasferimentoManager, and its number, date, sender, report name, sort order and
' amount flag are kept in fields. The caller reads them through the read-only properties once
' DialogResult is OK.
Imports System.Data.Common
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

Public Class frmStampaBolla

#Region " Proprieta' "

    ''' <summary>
    ''' Transfer ID taken from the selected document; TryParse in AvviaStampa writes into it
    ''' directly.
    ''' </summary>
    Private mIDBolla As Integer
    Private mNumeroBolla As Integer
    Private mDataBolla As DateTime
    Private mNegozioBolla As String
    Private mOrdinamento As String
    ''' <summary>
    ''' Name of the detail radio button chosen at load from the configured default.
    ''' </summary>
    Private TipoStampa As String
    ''' <summary>
    ''' Whether the amount field is printed; comes from the settings of the transfer's causale and
    ''' keeps its last value if no settings are found.
    ''' </summary>
    Private bStampaImporto As Boolean

#End Region

    ''' <summary>
    ''' Report name ("BollaArticolo" or "BollaTaglia"), set only when a document has been loaded
    ''' successfully.
    ''' </summary>
    Private strNomeStampa As String
    Private strFiltroAgg As String

#Region " Proprieta' ReadOnly "

    ''' <summary>
    ''' Like the other read-only properties, meaningful only after the dialog has closed with
    ''' DialogResult OK.
    ''' </summary>
    Public ReadOnly Property NomeStampa() As String
        Get
            Return strNomeStampa
        End Get
    End Property

    Public ReadOnly Property IDBolla() As Integer
        Get
            Return mIDBolla
        End Get
    End Property


    Public ReadOnly Property NumeroBolla() As Integer
        Get
            Return mNumeroBolla
        End Get
    End Property

    Public ReadOnly Property DataBolla() As DateTime
        Get
            Return mDataBolla
        End Get
    End Property

    Public ReadOnly Property Negozio() As String
        Get
            Return mNegozioBolla
        End Get
    End Property

    Public ReadOnly Property Ordinamento() As String
        Get
            Return mOrdinamento
        End Get
    End Property

    Public ReadOnly Property StampaImporto() As Boolean
        Get
            Return bStampaImporto
        End Get
    End Property


#End Region

#Region " Metodi  per la gestione con il dataBase "

    Private Sub CaricaNegoziMittenti()
        ' creazione della struttura dati
        Dim strSQL As String = "SELECT IDNegozio, MAX(DescrizioneMittente) AS Descrizione, MAX(CittaMittente) AS Citta " & _
                                "FROM TrasferimentoT " & _
                                "WHERE ((TrasferimentoT.SyncCS NOT LIKE '%ELI') AND (TrasferimentoT.SyncCS <> 'CAN')) " & _
                                IIf(Manager.CFGManager.Modalita.ToUpper = "SERVER", "", " AND (IDNegozio = @IDNegozio)") & _
                                "GROUP BY IDNegozio " & _
                                "ORDER BY Citta , Descrizione "
        Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSQL)
        If Manager.CFGManager.Modalita.ToUpper <> "SERVER" Then
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters("@IDNegozio").Value = Manager.CFGManager.IDNegozio
        End If
        Dim da As DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)
        Dim dt As New DataTable
        ' Clears any destination filter before the sender list is rebuilt.
        cmbNegozioDestinazione.Value = Nothing

        Try
            'carica la lista 
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' The command is attached to a connection that the Using block closes after Fill.
                cmd.Connection = conn
                'riempie la data table
                da.Fill(dt)
                'imposta la sorgente dati
                cmbNegozioMittente.Clear()
                cmbNegozioMittente.DataSource = dt
                cmbNegozioMittente.Refresh()
            End Using
        Catch ex As Exception
            ' Wraps the failure so the caller's handler can log it with context.
            Throw New Exception("Errore nel caricamento della lista dei mittenti", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Lists the distinct destinations reached by the given sender. The value column is built as
    ''' "row number;IDNegozioDestinazione", so each row gets its own value even when two
    ''' destinations share an ID. For example, the third row for destination N12 gets the value
    ''' "3;N12", and splitting on ';' gives back N12.
    ''' </summary>
    Private Sub CaricaDestinatari(ByVal strIDNegozio As String)
        Dim strSQL As String = "SELECT RagSocialeDestinatario + ' / ' + DescrizioneDestinazione + ' - ' + CittaDestinazione AS Destinazione, " & _
                                " convert(nvarchar(50), ROW_NUMBER() over(ORDER BY RagSocialeDestinatario,CittaDestinazione , DescrizioneDestinazione )) + ';' + IDNegozioDestinazione as  IDNegozioDestinazione " & _
                                " FROM TrasferimentoT " & _
                                "WHERE ((TrasferimentoT.SyncCS NOT LIKE '%ELI') AND (TrasferimentoT.SyncCS <> 'CAN')) " & _
                                " AND  (IDNegozio = @IDNegozio) " & _
                                " GROUP BY RagSocialeDestinatario,IDNegozioDestinazione, DescrizioneDestinazione, CittaDestinazione " & _
                                " ORDER BY RagSocialeDestinatario,CittaDestinazione , DescrizioneDestinazione "
        Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSQL)
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
        Dim da As DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)
        Dim dt As New DataTable()

        ' Resetting the selection before rebinding avoids leaving a destination from the previous
        ' sender selected.
        cmbNegozioDestinazione.SelectedItem = Nothing
        cmbNegozioDestinazione.Value = Nothing

        Try
            cmd.Parameters("@IDNegozio").Value = strIDNegozio

            'carica la lista 
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = conn
                'riempie la data table
                da.Fill(dt)
                'imposta la sorgente dati
                cmbNegozioDestinazione.DataSource = dt
                cmbNegozioDestinazione.Refresh()
            End Using
        Catch ex As Exception
            Throw New Exception("Errore nel caricamento della lista dei destinatari", ex)
        End Try

    End Sub
#End Region

#Region " Gestione degli eventi "

    ''' <summary>
    ''' Load order matters. The sender list is filled before its Value is set, so the value can
    ''' match a row, and the ValueChanged handler can then load the documents and destinations.
    ''' Errors are only logged, and the form still opens.
    ''' </summary>
    Private Sub frmStampaBolla_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            ' Sets the owner and applies the main form's visual style before the dialog is centred
            ' on its parent.
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            CenterToParent()

            'controllo se bisogna disabilitare il dettaglio T/C
            If Manager.CFGManager.DisabilitaTagliaColore Then
                ' The size/colour option is hidden when configured off, but it may still be
                ' checked below if the default detail is not "Articolo".
                optStampaTagliaColore.Visible = False
            End If

            CaricaNegoziMittenti()

            ' se sono il server abilita la scelta del mittente
            If Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
                ' In server mode the user picks the sender; otherwise the shop's own ID is
                ' preselected.
                cmbNegozioMittente.Enabled = True
            Else
                ' preimposta il negozio corrente e carica la lista dei trasferimenti
                cmbNegozioMittente.Value = Manager.CFGManager.IDNegozio
            End If


            ' seleziona il tipo di dettaglio che viene impostato per default sul dettaglio per Articolo
            If Manager.CFGManager.DettaglioStampaBolle = "Articolo" Then
                optStampaArticolo.Checked = True
                optStampaTagliaColore.Checked = False
                TipoStampa = optStampaArticolo.Name
            Else
                optStampaArticolo.Checked = False
                optStampaTagliaColore.Checked = True
                TipoStampa = optStampaTagliaColore.Name
            End If

            ' seleziona il tipo di ordinamento impostato come default
            cmbOrdinamento.SelectedValue = Manager.CFGManager.OrdinamentoStampaBolle

            ' seleziona il primo se non ho selezionato nulla
            If cmbOrdinamento.SelectedItem Is Nothing Then
                ' Falls back to the first sort order when the configured value matches no item.
                cmbOrdinamento.SelectedIndex = 0

            End If

        Catch ex As Exception
            ' gestire eventuali errori in apertura 
            MyLog.SystemError("frmStampaBolla", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        AvviaStampa()

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Cancel tells the caller that no print properties should be read.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region " Metodi e funzioni private "

    ''' <summary>
    ''' Validates the selection, loads the transfer and fills the fields that the caller reads. The
    ''' dialog closes with OK only when the transfer loads and a detail option is checked. If
    ''' CaricaTrasferimento returns Nothing, no message is shown and the dialog stays open.
    ''' </summary>
    Private Sub AvviaStampa()

        If Not cmbNumero.Value Is Nothing AndAlso Not cmbNumero.Value.ToString = "" Then
            ' The selected value must parse as a nonzero integer, which is then used as the
            ' transfer ID.
            If Integer.TryParse(cmbNumero.Value.ToString, mIDBolla) AndAlso mIDBolla <> 0 Then
                ' carica il trasferimento associato al documento selezionato
                Try
                    Cursor.Current = Cursors.WaitCursor
                    Me.Cursor = Cursors.WaitCursor

                    ' Reads the stored transfer to get its shop-side number, date and sender.
                    Dim objT As TrasferimentoManager.Trasferimento = _
                        New TrasferimentoManager(Nothing).CaricaTrasferimento(mIDBolla, frmDorvoRio.lstofThread, False)

                    If Not objT Is Nothing Then
                        ' salva I riferimenti del trasferimento 
                        mNumeroBolla = objT.NumeroTrasferimentoNegozio
                        mDataBolla = objT.DataTrasferimentoNegozio
                        mNegozioBolla = objT.IDNegozioMittente

                        If optStampaArticolo.Checked Then
                            strNomeStampa = "BollaArticolo"
                        ElseIf optStampaTagliaColore.Checked Then
                            strNomeStampa = "BollaTaglia"
                        Else
                            ' si è verificato un errore nella selezione del dettaglio da passare alla sub di stampa
                            frmMsgBox.MostraMessaggio("Errore nella selezione del dettaglio della stampa", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            ' Leaves without closing; the Finally block still restores the cursor.
                            Exit Sub
                        End If
                        ' passa alla stampo dell'ordinamento prescelto
                        mOrdinamento = cmbOrdinamento.SelectedValue

                        ' qui carica se stampare o meno il campo importoTotale
                        Dim objImpostazioni As TrasferimentoManager.impostazioniTrasferimento = TrasferimentoManager.getImpostazioniTrasferimento(objT.Causale)
                        If Not objImpostazioni Is Nothing Then
                            ' Only the causale-specific settings decide whether the total amount
                            ' is printed.
                            bStampaImporto = objImpostazioni.stampaCampoImporto
                        End If

                        ' Setting DialogResult before Close lets the caller tell a confirmed print
                        ' from a cancel.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If

                Catch ex As Exception
                    MyLog.SystemError("frmStampaBolla", "Errore in avvio stampa Bolla", ex)
                    frmMsgBox.MostraMessaggio("Errore nel caricamento della bolla richiesta.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Finally
                    Cursor.Current = Cursors.Default
                    Me.Cursor = Cursors.Default
                End Try
            Else
                frmMsgBox.MostraMessaggio("Documento non inserito", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Else
            frmMsgBox.MostraMessaggio("Selezionare prima la bolla da stampare", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If


    End Sub

#End Region

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Preselects the first sort order right after the designer setup; Items(0) requires the
        ' combo to have at least one design-time item.
        cmbOrdinamento.SelectedItem = cmbOrdinamento.Items(0)

    End Sub

#Region "modifiche per nuova stampa"

    ''' <summary>
    ''' Fills the document list for a sender, optionally narrowed by the destination's company name
    ''' and shop ID. Each optional clause is added to the SQL only for a non-empty argument, and its
    ''' parameter is added under the same test, so they must change together. The label joins the
    ''' number, cast to char(5), with the date in style 105 (dd-mm-yyyy) and the destination. Rows
    ''' are ordered newest first.
    ''' </summary>
    Private Sub CaricaDDT(ByVal strIDNegozio As String, Optional ByVal strDestinatario As String = "", Optional ByVal strIDNegozioDestinazione As String = "")

        Dim strSQL As String = " SELECT TrasferimentoT.IDTrasferimentoTServer, " & _
                                " (CAST(NumeroTrasferimentoNegozio AS char(5)) + ' del ' + CONVERT(varchar(12), DataTrasferimentoNegozio, 105) + ' / ' + RagSocialeDestinatario + ' - ' + DescrizioneDestinazione + ' - ' + CittaDestinazione) AS Trasferimento, " & _
                                "RagSocialeDestinatario + ' - ' + DescrizioneDestinazione + ' - ' + CittaDestinazione AS Destinatario, NumeroTrasferimentoNegozio , DataTrasferimentoNegozio , " & _
                                "IDNegozioDestinazione, DescrizioneDestinazione, CittaDestinazione, IndirizzoDestinazione " & _
                                "FROM TrasferimentoT " & _
                                "WHERE ((TrasferimentoT.SyncCS NOT LIKE '%ELI') AND (TrasferimentoT.SyncCS <> 'CAN')) " & _
                                "AND (IDNegozio = @IDNegozio) " & _
                                 IIf(strDestinatario <> "", " AND RagSocialeDestinatario = @RagSocialeDestinatario ", "") & _
                                 IIf(strIDNegozioDestinazione <> "", " AND IDNegozioDestinazione = @IDNegozioDestinazione ", "") & _
                                "GROUP BY TrasferimentoT.IDTrasferimentoTServer, NumeroTrasferimentoNegozio, DataTrasferimentoNegozio, RagSocialeDestinatario, IDNegozioDestinazione, " & _
                                    "DescrizioneDestinazione, CittaDestinazione, IndirizzoDestinazione " & _
                                "ORDER BY DataTrasferimentoNegozio DESC, NumeroTrasferimentoNegozio DESC"
        Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSQL)
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
        If strDestinatario <> "" Then
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@RagSocialeDestinatario", MyCastDB.tipiDati.Testo, 255))
            cmd.Parameters("@RagSocialeDestinatario").Value = strDestinatario
        End If
        If strIDNegozioDestinazione <> "" Then
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioDestinazione", MyCastDB.tipiDati.Testo, 255))
            cmd.Parameters("@IDNegozioDestinazione").Value = strIDNegozioDestinazione
        End If
        Dim da As DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)
        Dim dt As New DataTable()

        ' Clears the current document choice, so a stale ID can't be printed against a new list.
        cmbNumero.SelectedIndex = -1

        Try
            cmd.Parameters("@IDNegozio").Value = strIDNegozio

            'carica la lista 
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = conn
                'riempie la data table
                da.Fill(dt)
                'imposta la sorgente dati
                cmbNumero.SetDataBinding(dt, "")
                cmbNumero.Refresh()
                Me.Refresh()
                ' Lets the UI repaint the reloaded list before the handler returns.
                Application.DoEvents()
            End Using
        Catch ex As Exception
            Throw New Exception("Errore nel caricamento della lista dei trasferimenti", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Loads documents first, then destinations. Resetting the destination combo inside
    ''' CaricaDestinatari may raise its ValueChanged, which reloads the unfiltered document list.
    ''' </summary>
    Private Sub cmbNegozioMittente_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNegozioMittente.ValueChanged
        ' carica sul mittende la lista dei documenti e sul destinatario le possibili combinazioni
        Try
            If Not cmbNegozioMittente.SelectedItem Is Nothing Then
                CaricaDDT(cmbNegozioMittente.Value.ToString)
                CaricaDestinatari(cmbNegozioMittente.Value.ToString)
                ' Appends " - description - city" (columns 1 and 2 of the sender row) to the combo
                ' text. This is why the destination handler keeps only the text before the first
                ' '-' to get the sender ID.
                cmbNegozioMittente.AppendText(" - " & DirectCast(cmbNegozioMittente.SelectedItem, System.Data.DataRowView).Row.Item(1).ToString & " - " & DirectCast(cmbNegozioMittente.SelectedItem, System.Data.DataRowView).Row.Item(2).ToString)
            End If
        Catch ex As Exception
            MyLog.SystemError("frmStampaBolla", "Errore nel caricamento della lista dei trasferimenti", ex)
            frmMsgBox.MostraMessaggio("Errore nel caricameto delle bolle del negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    Private Sub cmbNumero_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNumero.ValueChanged

    End Sub

    ''' <summary>
    ''' Only Back, Cancel, Delete and Clear get through, so the user can empty the destination but
    ''' not type one; emptying it brings back the unfiltered list.
    ''' </summary>
    Private Sub cmbNegozioDestinazione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbNegozioDestinazione.KeyDown
        If Not (e.KeyCode = Keys.Back Or e.KeyCode = Keys.Cancel Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Clear) Then
            ' devo bloccare qualunque inserimento da tastiera
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub cmbNegozioDestinazione_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNegozioDestinazione.ValueChanged
        Try
            ' With no destination selected, only the sender filter applies; splitting on '-' drops
            ' any appended description and city, leaving the leading ID.
            If cmbNegozioDestinazione.Value Is Nothing OrElse cmbNegozioDestinazione.Value.ToString = "" Then
                CaricaDDT(cmbNegozioMittente.Value.ToString.Split("-"c)(0).Trim)
            Else
                If cmbNegozioDestinazione.Value.ToString.Split("-"c)(0).Trim.Split(";"c)(1) = "" Then
                    ' Column 0 reads "company / description - city", so the text before '/' gives
                    ' the company name. Column 1 reads "row;ID", so the part after ';' gives the
                    ' destination shop ID. Both are passed as filters.
                    CaricaDDT(cmbNegozioMittente.Value.ToString.Split("-"c)(0).Trim, DirectCast(cmbNegozioDestinazione.SelectedItem, System.Data.DataRowView).Row.Item(0).ToString.Split("/"c)(0).Trim, DirectCast(cmbNegozioDestinazione.SelectedItem, System.Data.DataRowView).Row.Item(1).ToString.Split(";"c)(1))
                Else

                    CaricaDDT(cmbNegozioMittente.Value.ToString.Split("-"c)(0).Trim, DirectCast(cmbNegozioDestinazione.SelectedItem, System.Data.DataRowView).Row.Item(0).ToString.Split("/"c)(0).Trim, DirectCast(cmbNegozioDestinazione.SelectedItem, System.Data.DataRowView).Row.Item(1).ToString.Split(";"c)(1))
                End If

            End If
        Catch ex As Exception
            ' Shows the failure to the user without logging it, unlike the sender handler.
            frmMsgBox.MostraMessaggio("Errore nel caricamento della lista delle bolle del negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try


    End Sub

#End Region

End Class
