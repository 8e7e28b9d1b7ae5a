' Loads and shows the data of a transfer view. viewTR_Load subscribes VistaCaricata to the current
' view's LoadedObjectView event, and VistaCaricata does the real setup once. It applies the
' configuration flags to the grid, fills the lookup combos, and then either loads the transfer
' held in frmDorvoRio.TRSel or starts a new one through CreaNuovoTR, which runs its dialogs in a
' fixed order. The Visualizza methods copy the sender, recipient and destination data into the
' text boxes after the matching Cancella helpers clear them. They share the fields
' negozioMittente, negozioDestinazione, destinatario, stagioneCorrente, TrasfDaArchivio and
' NumeroTrasferimentoNegozio.
Imports System.ServiceModel.Channels
Imports System.Data.Common
Imports Janus.Windows.GridEX
Imports System.Drawing
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager.CodificheManager
Imports DorvoRio.Manager.ArticoliManager
Imports DorvoRio.Manager.ClientiManager.Cliente
Imports DorvoRio.Manager.ClientiManager
Imports DorvoRio.Manager.CFGManager
Imports DorvoRio.Manager.TrasferimentiManager
Imports DorvoRio.Manager.NegoziManager.Negozio
Imports DorvoRio.Manager.NegoziManager

Partial Public Class viewTrasferimenti
    Inherits viewBase

    ''' <summary>
    ''' True once gridArticoli has been made 20 pixels taller, so that VistaCaricata and CreaNuovoTR
    ''' together never add the extra height twice.
    ''' </summary>
    Private mGrigliaArticoliAllungata As Boolean = False

#Region "Caricamento dati e campi"
    ''' <summary>
    ''' Fills cmbNegozioDestinazione with the shops from ListaNegozi minus the sender shop.
    ''' negozioMittente must already be set, because its IDNegozio is read here.
    ''' </summary>
    Private Sub CaricaNegozi()

        Dim I As Integer
        Dim IMitt As Integer
        Dim lstNegozi As List(Of Manager.NegoziManager.Negozio)

        Dim myNG As New Manager.NegoziManager

        Try


            lstNegozi = myNG.ListaNegozi(False, False)
            ' Only finds the sender's index; if several shops match, the last match wins. IMitt
            ' starts at 0, and on an empty list lstNegozi(0) throws, which the Catch logs.
            For I = 0 To lstNegozi.Count - 1
                If lstNegozi(I).IDNegozio = negozioMittente.IDNegozio Then
                    IMitt = I
                End If
            Next

            ' The shop is removed after the loop rather than inside it, so the loop bounds and
            ' indexes stay valid while scanning.
            lstNegozi.Remove(lstNegozi(IMitt))


            cmbNegozioDestinazione.Clear()
            cmbNegozioDestinazione.DataSource = lstNegozi

        Catch ex As Exception
            MyLog.SystemError("viewTR", "Errore in CaricaNegozi", ex)

        Finally
            lstNegozi = Nothing
            myNG = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Shows the sender shop in the header. A Nothing argument leaves the fields untouched.
    ''' </summary>
    Private Sub VisualizzaDatiMittente(ByVal NegozioMitt As Manager.NegoziManager.Negozio)

        Try

            If NegozioMitt IsNot Nothing Then
                CancellaCampiMittente()

                edNegozioMittente.Text = NegozioMitt.Descrizione

                edIndirizzoMittente.Text = NegozioMitt.Indirizzo
                edCittaMittente.Text = NegozioMitt.Citta
                edCapMittente.Text = NegozioMitt.CAP
                edProvinciaMittente.Text = NegozioMitt.Provincia
                edPaeseMittente.Text = NegozioMitt.Paese


                ' A new transfer gets a freshly computed number. A transfer from the archive keeps
                ' the number already held in NumeroTrasferimentoNegozio.
                If Not TrasfDaArchivio Then
                    aggiornaNumeroTrasferimento(NegozioMitt, DataTrasferimentoNegozio)
                Else
                    edNumTrasf.Text = NumeroTrasferimentoNegozio
                End If

            End If
        Catch ex As Exception
            Call frmMsgBox.MostraMessaggio("Negozio " & NegozioMitt.IDNegozio & " non codificato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub

    Private Sub aggiornaNumeroTrasferimento(ByVal NegozioMitt As Manager.NegoziManager.Negozio, ByVal DataTrasferimento As DateTime)
        ' The next number is the last number stored for this shop in the year of
        ' DataTrasferimento, plus one: a last number of 41 gives 42. Because only Year() is
        ' passed, a date in another year restarts from that year's count.
        NumeroTrasferimentoNegozio = TRMng.getUltimoNumeroTrasferimentoNegozio(NegozioMitt.IDNegozio, Year(DataTrasferimento)) + 1

        edNumTrasf.Text = NumeroTrasferimentoNegozio

    End Sub

    ''' <summary>
    ''' Fills the recipient fields from a customer and takes the goods destination from the
    ''' customer's DestMerce fields. A Nothing customer changes nothing.
    ''' </summary>
    Private Sub VisualizzaDatiDestinatario(ByVal ClienteDest As Manager.ClientiManager.Cliente)

        Try
            If ClienteDest IsNot Nothing Then
                ' If the selected destination shop belongs to a different customer, the shop
                ' selection, negozioDestinazione and the destination fields are cleared. This way
                ' the destination never shows a shop of another customer.
                If cmbNegozioDestinazione.SelectedItem IsNot Nothing AndAlso DirectCast(cmbNegozioDestinazione.SelectedItem, Manager.NegoziManager.Negozio).Cliente <> ClienteDest.IDCliente Then
                    cmbNegozioDestinazione.Value = Nothing
                    negozioDestinazione = Nothing
                    CancellaCampiDestinazione()
                End If
                CancellaCampiDestinatario()

                edIDClienteDestinatario.Text = ClienteDest.IDCliente
                edRagSocDestinatario.Text = ClienteDest.RagioneSociale
                edPIVADestinatario.Text = ClienteDest.PIva
                edCFDestinatario.Text = ClienteDest.CodiceFiscale
                edIndirizzoDestinatario.Text = ClienteDest.Indirizzo
                edCAPDestinatario.Text = ClienteDest.CAP
                edCittaDestinatario.Text = ClienteDest.Citta
                edProvinciaDestinatario.Text = ClienteDest.Provincia
                edPaeseDestinatario.Text = ClienteDest.Paese
                ' After the fields are filled, btnConfermaConMail is enabled when mail to the
                ' customer is configured and the customer has an e-mail. It is also enabled when
                ' mail to the destination shop is configured and negozioDestinazione has a mail
                ' address.
                edIndirizzoDestinazione.Text = ClienteDest.IndirizzoDestMerce
                edCittaDestinazione.Text = ClienteDest.CittaDestMerce
                edCAPDestinazione.Text = ClienteDest.CAPDestMerce
                edProvinciaDestinazione.Text = ClienteDest.ProvinciaDestMerce
                edPaeseDestinazione.Text = ClienteDest.PaeseDestMerce

                'Se è attivato l'invio mail al cliente e al negozio destinatario attivo il pulsante
                'Conferma con mail
                '20171102 - aggiunto controllo per la mail del cliente destinatario
                btnConfermaConMail.Enabled = (InviaMailBollaClienteDestinatario AndAlso Not String.IsNullOrEmpty(ClienteDest.EMail)) OrElse (InviaMailBollaNegozioDestinatario AndAlso negozioDestinazione IsNot Nothing AndAlso Not String.IsNullOrEmpty(negozioDestinazione.Mail))


            End If
        Catch ex As Exception
            Call frmMsgBox.MostraMessaggio("Cliente Destinatario " & ClienteDest.IDCliente & " non codificato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Shows a destination shop: its own address goes to the destination fields, and the customer
    ''' linked to it (NegozioDest.Cliente) fills the recipient fields and becomes destinatario.
    ''' </summary>
    Private Sub VisualizzaDatiDestinazione(ByVal NegozioDest As Manager.NegoziManager.Negozio)

        Dim Dest As Manager.ClientiManager.Cliente = Nothing
        Try

            If NegozioDest IsNot Nothing Then

                ' Both groups are cleared first, so no field from the previous recipient survives
                ' when the linked customer has empty values.
                CancellaCampiDestinatario()
                CancellaCampiDestinazione()

                ' The shop's Cliente value is converted to a string to use as the customer key for
                ' leggiCliente.
                Dest = CLMng.leggiCliente(NegozioDest.Cliente.ToString)

                edIndirizzoDestinazione.Text = NegozioDest.Indirizzo
                edCittaDestinazione.Text = NegozioDest.Citta
                edCAPDestinazione.Text = NegozioDest.CAP
                edProvinciaDestinazione.Text = NegozioDest.Provincia
                edPaeseDestinazione.Text = NegozioDest.Paese


                'Se è attivato l'invio mail al negozio destinatario attivo il pulsante Conferma con mail
                btnConfermaConMail.Enabled = InviaMailBollaNegozioDestinatario AndAlso Not String.IsNullOrEmpty(negozioDestinazione.Mail)

            End If
            ' Dest stays Nothing when NegozioDest is Nothing, so a Nothing shop leaves every field
            ' and destinatario unchanged.
            If Dest IsNot Nothing Then
                destinatario = Dest

                ' The mail check below reads the field negozioDestinazione, not NegozioDest, so
                ' that field must already point to this shop. If it is Nothing while shop mail is
                ' enabled, the access throws and the Catch shows the message.
                edIDClienteDestinatario.Text = Dest.IDCliente
                edRagSocDestinatario.Text = Dest.RagioneSociale
                edPIVADestinatario.Text = Dest.PIva
                edCFDestinatario.Text = Dest.CodiceFiscale
                edIndirizzoDestinatario.Text = Dest.Indirizzo
                edCAPDestinatario.Text = Dest.CAP
                edCittaDestinatario.Text = Dest.Citta
                edProvinciaDestinatario.Text = Dest.Provincia
                edPaeseDestinatario.Text = Dest.Paese
                'gestione mail destinatario
                btnConfermaConMail.Enabled = (InviaMailBollaClienteDestinatario AndAlso Not String.IsNullOrEmpty(Dest.EMail)) OrElse (InviaMailBollaNegozioDestinatario AndAlso Not String.IsNullOrEmpty(negozioDestinazione.Mail))
            End If

        Catch ex As Exception
            Call frmMsgBox.MostraMessaggio("Negozio " & NegozioDest.IDNegozio & " non codificato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the detail rows of the transfer whose server ID is given into gridArticoli.
    ''' CancellaCampi calls it with the default 0.
    ''' </summary>
    Private Sub CaricaRighe(Optional ByVal IDTrasferimentoTServer As Integer = 0)

        Try

            Dim cmdSQL As DbCommand = MyCastDB.NuovoCommand
            Dim myAdapter As DbDataAdapter
            Dim datatable As New DataTable("LoadID")

            myAdapter = MyCastDB.NuovoDataAdapter(cmdSQL)

            ' The RIGHT OUTER JOIN keeps every TrasferimentoD row even when no Articolo matches.
            ' The barcode subquery takes the smallest barcode per article, falling back to
            ' IDArticolo. The description comes from Spezzato when Categoria is not '0'. Stagione
            ' joins StagioneAn and AnnoAn, and the rows keep their client insertion order. The ID
            ' is concatenated into the text, but as an Integer it can only add digits.
            cmdSQL.CommandText = "SELECT Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, " &
            "CASE WHEN TrasferimentoD.Categoria<>'0' THEN Spezzato.Descrizione ELSE Articolo.Descrizione END as Descrizione, TrasferimentoD.PrezzoAn AS PrezzoArticolo, TrasferimentoD.CostoAn AS CostoArticolo, " &
            "TrasferimentoD.Prezzo,TrasferimentoD.Quantita, TrasferimentoD.Sconto, TrasferimentoD.Deduzione, " &
            "TrasferimentoD.Importo, TrasferimentoD.SyncCS, TrasferimentoD.Categoria, TrasferimentoD.Peso, " &
            "TrasferimentoD.FasciaPrezzo, TrasferimentoD.PrezzoFascia, ISNULL(Barcode.Barcode,Articolo.IDArticolo) AS Barcode," &
            " TrasferimentoD.StagioneAn + TrasferimentoD.AnnoAn AS Stagione, TrasferimentoD.Note " &
            "FROM Articolo " &
            "LEFT OUTER JOIN (SELECT MIN(Barcode) AS Barcode, IDArticolo FROM Barcode AS Barcode_1 GROUP BY IDArticolo) AS Barcode ON Articolo.IDArticolo = Barcode.IDArticolo " &
            "RIGHT OUTER JOIN TrasferimentoD ON Articolo.IDArticolo = TrasferimentoD.IDArticolo " &
            "LEFT OUTER JOIN Spezzato ON TrasferimentoD.IDArticolo = Spezzato.IDArticolo AND TrasferimentoD.Categoria = Spezzato.Categoria " &
            "WHERE (TrasferimentoD.IDTrasferimentoTServer = " &
            IDTrasferimentoTServer.ToString() & ") ORDER BY TrasferimentoD.IDTrasferimentoDClient"

            ' The connection stays open only for Fill. The grid is bound to the filled DataTable,
            ' which remains usable after the Using block closes the connection.
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                cmdSQL.Connection = cnn
                myAdapter.Fill(datatable)

                gridArticoli.DataSource = datatable
            End Using

            ' The loaded rows are shown read-only.
            gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.EditOff

            gridArticoli.Select()

            myAdapter = Nothing
            datatable = Nothing

            ' The totals and the stock refresh run only after the grid holds the new rows.
            CalcolaTotale()

            aggiornaGiacenza()

        Catch ex As Exception
            MyLog.SystemError("viewTR", "Errore in CaricoRighe", ex)
            ' The user message carries the exception text, followed by the inner exception text in
            ' parentheses when there is one.
            MyLog.UserError("viewTR", "Errore in Caricamento dati Righe Bolla: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)

        End Try
    End Sub

    ' serve per attendere le viste già caricate prima del Designer (Negozio, Cliente etc)
    Private Sub VistaCaricata(ByVal Vista As String)

        ' The event passes a view name, and only a name containing this view's Name triggers the
        ' setup. The handler then unsubscribes itself, so the setup runs once per view.
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

            Dim errore As Boolean = False

            Try

                ' With sizes and colours disabled, their columns and the code-selection command
                ' are hidden.
                If Manager.CFGManager.DisabilitaTagliaColore Then
                    gridArticoli.RootTable.Columns("Taglia").Visible = False
                    gridArticoli.RootTable.Columns("Colore").Visible = False
                    comSelezionaCodice.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    comSelezionaCodice.Visible = Janus.Windows.UI.InheritableBoolean.False
                End If

                ' The season controls are hidden only when the season is disabled and
                ' ChiediStagionePL is also off.
                If Manager.CFGManager.DisabilitaStagione Then
                    gridArticoli.RootTable.Columns("Stagione").Visible = False
                    If Not Manager.CFGManager.ChiediStagionePL Then
                        lblNonInStagione.Visible = False
                        CambiaStagione.Visible = Janus.Windows.UI.InheritableBoolean.False
                        CambiaStagione.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    End If
                End If

                ' With ChiediStagioneArticoli, the season controls are hidden and the grid grows
                ' by 20 pixels. The flag is set so that CreaNuovoTR does not grow it again.
                If Manager.CFGManager.ChiediStagioneArticoli Then
                    CambiaStagione.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    CambiaStagione1.Visible = Janus.Windows.UI.InheritableBoolean.False
                    lblNonInStagione.Visible = False
                    gridArticoli.Height = gridArticoli.Height + 20
                    mGrigliaArticoliAllungata = True
                    gridArticoli.RootTable.Columns("Prezzo").Caption = "Prezzo"
                End If

                ' Fills the header combos from the DesVar tables, one code per combo.
                CaricaDesVar("CAUSALE", cmbCausale, "")
                CaricaDesVar("ASPETTO", cmbAspetto, "")
                CaricaDesVar("MEZZO", cmbMezzo, "")
                CaricaDesVar("PORTO", cmbPorto, "")
                CaricaDesVar("VETTORE", cmbVettore, "")

                ' Starts disabled; the Visualizza methods enable it once a recipient or
                ' destination with a mail address is shown.
                btnConfermaConMail.Enabled = False

                ' A transfer chosen elsewhere arrives in frmDorvoRio.TRSel and is loaded as an
                ' archived one. Otherwise a new transfer is created, and a False result (a
                ' cancelled dialog or an error) resets DatiModificati and leaves the view before
                ' any further setup.
                If frmDorvoRio.TRSel IsNot Nothing Then
                    TrasfDaArchivio = True
                    CaricaTrasferimento(frmDorvoRio.TRSel)
                    frmDorvoRio.TRSel = Nothing
                Else
                    'nuovo trasferimento
                    TrasfDaArchivio = False
                    If CreaNuovoTR(True) = False Then
                        frmDorvoRio.DatiModificati = False
                        Uscita()
                        Exit Sub
                    End If

                    ' Only a new transfer fills the destination shop list and the size and colour
                    ' dropdowns here.
                    Call CaricaNegozi()
                    Call caricaTaglieColori()
                End If

                ' Cleared on both paths, so a later view never reuses the same selection.
                frmDorvoRio.TRSel = Nothing

                VisualizzaStatoGiacenza()

                ColoraGriglia()

                AttivaRiga(True)

            Catch ex As Exception
                MyLog.SystemError("viewTR", "Errore in VistaCaricata", ex)
                errore = True
            Finally
                ' The message box appears only when an error occurred and VisualizzaLogUtente
                ' returns False. The call receives the time stamp taken in viewTR_Load.
                errore = errore And Not frmDorvoRio.VisualizzaLogUtente(TempoFiltroLog, "ERRORI IN LETTURA TRASFERIMENTO", "TR")
                If errore Then
                    Call frmMsgBox.MostraMessaggio("Errori in caricamento trasferimento", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Binds the grid's Taglie and Colori dropdowns to the DesVar lists, using Taglia and Colore as
    ''' the data members.
    ''' </summary>
    Private Sub caricaTaglieColori()

        Dim myMng As New DesvarManager

        CType(gridArticoli.DropDowns("Taglie"), GridEX).SetDataBinding(myMng.leggi("TAGLIA", ""), "Taglia")
        CType(gridArticoli.DropDowns("Colori"), GridEX).SetDataBinding(myMng.leggi("COLORE", ""), "Colore")

        myMng = Nothing

    End Sub

    ''' <summary>
    ''' Stores the codes returned for the shop in lstMarchiNegozio, replacing any earlier list.
    ''' </summary>
    Private Sub CaricaMarchiNegozio(ByVal IDNegozio As String)
        lstMarchiNegozio = NGMng.ListaCodiciMarchiNegozio(IDNegozio)
    End Sub

    ''' <summary>
    ''' Clears only the recipient customer fields; the destination fields have their own helper.
    ''' </summary>
    Private Sub CancellaCampiDestinatario()
        edIDClienteDestinatario.Clear()
        edRagSocDestinatario.Clear()
        edPIVADestinatario.Clear()
        edCFDestinatario.Clear()
        edIndirizzoDestinatario.Clear()
        edCAPDestinatario.Clear()
        edCittaDestinatario.Clear()
        edProvinciaDestinatario.Clear()
        edPaeseDestinatario.Clear()
    End Sub
    Private Sub CancellaCampiDestinazione()
        edIndirizzoDestinazione.Clear()
        edCAPDestinazione.Clear()
        edCittaDestinazione.Clear()
        edProvinciaDestinazione.Clear()
        edPaeseDestinazione.Clear()
    End Sub

    Private Sub CancellaCampiMittente()

        edIndirizzoMittente.Clear()
        edCapMittente.Clear()
        edCittaMittente.Clear()
        edProvinciaMittente.Clear()
        edPaeseMittente.Clear()

    End Sub

    ''' <summary>
    ''' Resets the whole header. It then calls CaricaRighe with ID 0, which rebinds the grid and
    ''' reruns the totals and stock refresh.
    ''' </summary>
    Private Sub CancellaCampi()

        edNegozioMittente.Text = ""

        CancellaCampiMittente()

        CancellaCampiDestinatario()

        cmbNegozioDestinazione.Value = Nothing

        CancellaCampiDestinazione()

        cmbCausale.SelectedItem = Nothing
        edNrColli.Value = 0
        cmbAspetto.SelectedItem = Nothing
        cmbMezzo.SelectedItem = Nothing

        edNumTrasf.Clear()

        CaricaRighe()


    End Sub
#End Region


#Region "Apertura e nuovo trasferimento"

    ''' <summary>
    ''' Only registers VistaCaricata here; the data loading waits for LoadedObjectView.
    ''' </summary>
    Private Sub viewTR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Replace removes every "C" from the season code before it is shown in the panel title.
        uiPanelProva.Text = "Emissione Bolle - Stagione " & Manager.CFGManager.StagioneCorrente.Replace("C", "")

        'Ho acceso la vista
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata


        ' Marks when the view opened; VistaCaricata passes this value to VisualizzaLogUtente.
        TempoFiltroLog = Now()

        ImpostaColonnaQuantita()
    End Sub

    ''' <summary>
    ''' Prepares a new transfer. It returns False when the user cancels the shop/date, season or
    ''' type dialog, or on any error, and True once the sender is shown. With ChiediDati False, the
    ''' shop/date dialog is skipped and the current sender and date are kept.
    ''' </summary>
    Private Function CreaNuovoTR(ByVal ChiediDati As Boolean) As Boolean
        Dim oFormSearch As frmRichiestaTipoTrasferimento

        Try

            TrasfDaArchivio = False

            CancellaCampi()

            If ChiediDati Then
                Dim fNegozioData As New frmRichiediNegozioData("NUOVO TRASFERIMENTO", "Dati Trasferimento", False)
                fNegozioData.ShowDialog(frmDorvoRio)
                If fNegozioData.DialogResult = DialogResult.OK Then

                    'Codice seguente: 19/10/2009
                    IDTrasferimentoTServer = 0
                    IDTrasferimentoTClient = 0


                    ' SyncCS becomes "SERVER" when Modalita equals "SERVER" in any letter case;
                    ' otherwise it becomes "NEW".
                    If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
                        SyncCS = "SERVER"
                    Else
                        SyncCS = "NEW"
                    End If

                    NumeroTrasferimentoNegozio = 0
                    edNumTrasf.Text = "0"

                    NumBolla = Nothing
                    DataBolla = Nothing
                    StatoBolla = Nothing

                    ' The sender shop must be read before CaricaMarchiNegozio and before the
                    ' number is computed in VisualizzaDatiMittente.
                    negozioMittente = NGMng.leggiNegozio(fNegozioData.IDNegozio)
                    CaricaMarchiNegozio(negozioMittente.IDNegozio)
                    DataTrasferimentoNegozio = fNegozioData.Data
                    fNegozioData.Dispose()
                    ccDataTrasf.Value = DataTrasferimentoNegozio

                    ' A season is offered only when neither ChiediStagioneArticoli nor
                    ' DisabilitaStagione is set, and the dialog opens only with ChiediStagioneTR.
                    If Not (ChiediStagioneArticoli OrElse DisabilitaStagione) Then
                        CambiaStagione1.Visible = Janus.Windows.UI.InheritableBoolean.True
                        CambiaStagione.Enabled = Janus.Windows.UI.InheritableBoolean.True
                        If Manager.CFGManager.ChiediStagioneTR Then
                            Dim StagioneSelectForm As frmSelezioneStagioneAnagrafica

                            Try
                                StagioneSelectForm = New frmSelezioneStagioneAnagrafica(stagioneCorrente, "Seleziona la Stagione per cui stai Scaricando la merce tramite la Bolla", "Seleziona la Stagione di Scarico per le Bolle", Nothing)
                                StagioneSelectForm.ShowDialog()

                                If StagioneSelectForm.DialogResult = DialogResult.OK Then
                                    '04/02/14 - Modifiche per valorizzazione dello stato dello scarico in base allo stato
                                    If TrasfDaArchivio And (stagioneCorrente <> StagioneSelectForm.Stagione) Then
                                        frmDorvoRio.DatiModificati = True
                                    End If
                                    ' The chosen season replaces stagioneCorrente, which later
                                    ' feeds AnnoStagione and Stagione.
                                    stagioneCorrente = StagioneSelectForm.Stagione
                                    uiPanelProva.Text = "Emissione Bolle - Scarico Articoli della Stagione " & stagioneCorrente & " - " & DataTrasferimentoNegozio.ToLongDateString


                                    StagioneSelectForm.Dispose()
                                Else
                                    StagioneSelectForm.Dispose()
                                    fNegozioData = Nothing
                                    ' Cancelling the season dialog abandons the new transfer.
                                    Return False
                                End If


                            Catch ex As Exception

                            End Try
                        End If
                    Else
                        CambiaStagione1.Visible = Janus.Windows.UI.InheritableBoolean.False
                        CambiaStagione.Enabled = Janus.Windows.UI.InheritableBoolean.False
                        lblNonInStagione.Visible = False

                        ' Grows the grid only if VistaCaricata has not already done so.
                        If Not mGrigliaArticoliAllungata Then
                            gridArticoli.Height = gridArticoli.Height + 20
                            mGrigliaArticoliAllungata = True
                        End If

                    End If

                Else
                    fNegozioData.Dispose()
                    fNegozioData = Nothing
                    Return False
                End If
            End If 'If ChiediDati Then

            mImportoIniziale = 0
            mCapiIniziali = 0
            ' stagioneCorrente needs at least six characters: "ABCDEF" gives AnnoStagione "EF" and
            ' Stagione "A". A shorter value throws, and the Catch logs it and returns False.
            AnnoStagione = stagioneCorrente.Substring(4, 2)
            Stagione = stagioneCorrente.Substring(0, 1)

            ' The type dialog opens with the previous mCausale preselected.
            oFormSearch = New frmRichiestaTipoTrasferimento(mCausale)
            oFormSearch.ShowDialog(Me)

            If oFormSearch.DialogResult = DialogResult.OK Then

                mCausale = oFormSearch.codiceCausale
                oFormSearch.Dispose()

                Try
                    ' If setting SelectedValue throws, the code is written into the combo text
                    ' instead.
                    cmbCausale.SelectedValue = mCausale
                Catch
                    cmbCausale.Text = mCausale
                End Try

                ' Loads the settings for the chosen type before mDDTInRiga is read below.
                CaricaImpostazioniTR(mCausale)

            Else
                oFormSearch.Dispose()
                oFormSearch = Nothing
                Return False
            End If

            ' With mDDTInRiga set, the customer selection opens straight away.
            If mDDTInRiga Then selezionaCliente()

            ' TrasfDaArchivio is False here, so this also computes the new transfer number.
            VisualizzaDatiMittente(negozioMittente)

            AttivaRiga(True)

            ' Cleared last, so the setup itself does not count as unsaved changes.
            frmDorvoRio.DatiModificati = False

            Return True
        Catch ex As Exception
            MyLog.SystemError("viewTR", "Errore in CreaNuovoTR", ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets which price, cost and discount columns and commands are available. The
    ''' mScaricaBollaAlCosto choice is applied first, and the NascondiCosto result then overrides
    ''' it.
    ''' </summary>
    Private Sub impostaPagina()

        'Codice seguente: 30/08/2010
        cmdViewManager.Commands("ScontoRiga").Enabled = Janus.Windows.UI.InheritableBoolean.True
        cmdViewManager.Commands("ScontoRighe").Enabled = Janus.Windows.UI.InheritableBoolean.True
        gridArticoli.RootTable.Columns("Sconto").Visible = True
        gridArticoli.RootTable.Columns("Deduzione").Visible = True
        'fine


        'Mostro colonne in base al parametro
        If mScaricaBollaAlCosto Then
            ' In cost mode, the Prezzo column is captioned Costo and the article cost column
            ' replaces the article price column.
            gridArticoli.RootTable.Columns("Prezzo").Caption = "Costo"
            gridArticoli.RootTable.Columns("PrezzoArticolo").Visible = False
            gridArticoli.RootTable.Columns("CostoArticolo").Visible = True
        Else
            gridArticoli.RootTable.Columns("Prezzo").Caption = "Prezzo"
            gridArticoli.RootTable.Columns("PrezzoArticolo").Visible = True
            gridArticoli.RootTable.Columns("CostoArticolo").Visible = False
        End If

        gridArticoli.Refresh()


        uiPanelProva.Text = "Emissione Bolle - Scarico Articoli della Stagione " & stagioneCorrente & " - " & DataTrasferimentoNegozio.ToLongDateString


        ' When costs are hidden, Importo and its command stay available only outside cost mode.
        ' When they are not hidden, the Else branch shows CostoArticolo whatever the choice made
        ' above.
        If NascondiCosto() Then
            gridArticoli.RootTable.Columns("CostoArticolo").Visible = False
            gridArticoli.RootTable.Columns("Prezzo").Visible = False
            gridArticoli.RootTable.Columns("Sconto").Visible = False
            gridArticoli.RootTable.Columns("Deduzione").Visible = False
            If mScaricaBollaAlCosto Then
                gridArticoli.RootTable.Columns("Importo").Visible = False
            End If

            cmdViewManager.Commands("ScontoRiga").Enabled = Janus.Windows.UI.InheritableBoolean.False
            cmdViewManager.Commands("ScontoRighe").Enabled = Janus.Windows.UI.InheritableBoolean.False

            'Codice seguente: 02/06/2011
            If mScaricaBollaAlCosto Then
                cmdViewManager.Commands("Importo").Enabled = Janus.Windows.UI.InheritableBoolean.False
            Else
                cmdViewManager.Commands("Importo").Enabled = Janus.Windows.UI.InheritableBoolean.True
            End If

        Else
            gridArticoli.RootTable.Columns("CostoArticolo").Visible = True
            gridArticoli.RootTable.Columns("Prezzo").Visible = True
            gridArticoli.RootTable.Columns("Importo").Visible = True
            gridArticoli.RootTable.Columns("Sconto").Visible = True
            gridArticoli.RootTable.Columns("Deduzione").Visible = True
            gridArticoli.RootTable.Columns("Importo").Visible = True
            cmdViewManager.Commands("ScontoRiga").Enabled = Janus.Windows.UI.InheritableBoolean.True
            cmdViewManager.Commands("ScontoRighe").Enabled = Janus.Windows.UI.InheritableBoolean.True

            cmdViewManager.Commands("Importo").Enabled = Janus.Windows.UI.InheritableBoolean.True
            'fine
        End If


    End Sub


#End Region


End Class
