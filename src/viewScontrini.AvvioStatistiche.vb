' Sets up the receipt-entry view when it loads and computes per-register statistics for a day. The
' Load handler reads CFGManager flags to enable or hide the promo, return, gift, operator and
' fiscal-printing commands and the grid columns. If the main form holds a selected receipt in
' frmDorvoRio.SCSel, its header values are copied into the view's fields and that shared slot is
' then cleared. The handler also attaches VistaCaricata and UnLoad to the events of every
' frmDorvoRio.objCurrentView slot that is not null. Three query functions return, for one store,
' one day and one register, the average receipt amount, the average price per item and the number
' of single-item receipts, as formatted strings or Nothing on error.
Imports DorvoRio.Manager
Imports System.Data.Common
Imports MRG.Controls
Imports DorvoRio.fendalia.common
Imports System.Data.SqlClient


Partial Public Class viewScontrini
  Inherits viewBase

    Private Sub viewSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registers the whole view with the main form's style manager. The next lines then detach
        ' the five edit fields from any style manager, so they are left out of the shared styling.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        edNrCapi.VisualStyleManager = Nothing
        edTotale.VisualStyleManager = Nothing
        edTotaleScontato.VisualStyleManager = Nothing
        edDeduzione.VisualStyleManager = Nothing
        edNote.VisualStyleManager = Nothing

        ' The labels show the configured thresholds. For example, a SogliaAvvisoGiacenza of 3
        ' gives the text "N. CAPI <= 3".
        lblSoglia1.Text = "N. CAPI <= " + CFGManager.SogliaAvvisoGiacenza.ToString
        lblSoglia2.Text = "N. CAPI <= " + CFGManager.Soglia2AvvisoGiacenza.ToString

        TempoFiltroLog = Now

        'configurazione per promo
        '---------------------------
        If CFGManager.AbilitaPromoArticolo Then
            ' Under one flag, the commands are enabled and their "1" counterparts are shown, and
            ' with the flag off both are disabled and hidden.
            cmdApplicaPromo.Enabled = Janus.Windows.UI.InheritableBoolean.True
            cmdStornaPromo.Enabled = Janus.Windows.UI.InheritableBoolean.True
            cmdApplicaPromo1.Visible = Janus.Windows.UI.InheritableBoolean.True
            cmdStornaPromo1.Visible = Janus.Windows.UI.InheritableBoolean.True
        Else
            cmdApplicaPromo.Enabled = Janus.Windows.UI.InheritableBoolean.False
            cmdStornaPromo.Enabled = Janus.Windows.UI.InheritableBoolean.False
            cmdApplicaPromo1.Visible = Janus.Windows.UI.InheritableBoolean.False
            cmdStornaPromo1.Visible = Janus.Windows.UI.InheritableBoolean.False
        End If

        'Visibilità pulsanti Reso e Omaggio
        '--------------------------------
        If CFGManager.CassaModalitaRT Then
            ' Return data and gift are offered only when the register runs in RT mode.
            DatiReso.Enabled = Janus.Windows.UI.InheritableBoolean.True
            Omaggio.Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            DatiReso.Enabled = Janus.Windows.UI.InheritableBoolean.False
            Omaggio.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If

        ' The visibility of the second copies mirrors the Enabled state chosen just above, so this
        ' must stay after that If.
        DatiReso1.Visible = DatiReso.Enabled
        Omaggio1.Visible = Omaggio.Enabled

        ' A selected receipt in SCSel means the view reopens an archived receipt. Its header
        ' values go into this view's fields, and mioSC keeps the reference for the fiscal check
        ' below.
        If frmDorvoRio.SCSel IsNot Nothing Then
            'lo scontrino da caricare proviene dall'archivio
            CaricoDaArchivio = True

            'setto l'id negozio per il caricamento delle taglie e colori
            IDNegozio = frmDorvoRio.SCSel.IDNegozio
            ' Only the date part is kept, and the time of the archived receipt is dropped.
            Data = frmDorvoRio.SCSel.Data.Date
            IDScontrinoTClient = frmDorvoRio.SCSel.IDScontrinoTClient
            IDScontrinoTServer = frmDorvoRio.SCSel.IDScontrinoTServer
            NumeroCassa = frmDorvoRio.SCSel.NumeroCassa
            NumeroScontrinoCassa = frmDorvoRio.SCSel.NumeroScFiscale
            Stato = frmDorvoRio.SCSel.Stato
            Anno = frmDorvoRio.SCSel.Anno
            Stagione = frmDorvoRio.SCSel.Stagione
            SyncCS = frmDorvoRio.SCSel.SyncCS
            Promo = frmDorvoRio.SCSel.Promo
            mioSC = frmDorvoRio.SCSel
        Else
            ' No selection means a new receipt. In that case mioSC is not assigned here.
            CaricoDaArchivio = False
        End If

        'resetto il flag
        frmDorvoRio.SCSel = Nothing

        ' SCSel has already been set to Nothing, so a selection is used by one load only. The next
        ' load without a new selection starts a new receipt.
        CaricaTipoVendita()

        ' This must run after the archive block, because loading sizes and colours relies on
        ' IDNegozio having been taken from the selected receipt.
        caricaTaglieColori()

        If CaricoDaArchivio = False Then
            ' Grid colouring is applied only for a new receipt, never for one reopened from the
            ' archive.
            ColoraGriglia()
        End If

        'nasconde colonna Taglia e colonna Colore
        gridArticoli.RootTable.Columns("Taglia").Visible = Not CFGManager.DisabilitaTagliaColore
        gridArticoli.RootTable.Columns("Colore").Visible = Not CFGManager.DisabilitaTagliaColore
        gridArticoli.RootTable.Columns("Stagione").Visible = Not CFGManager.DisabilitaStagione
        ' ImpostazioniPersonalizzateGriglia, called later, sets IDOperatore and Stagione again
        ' from its own flags, so its values win for those two columns.
        gridArticoli.RootTable.Columns("IDOperatore").Visible = CFGManager.GestioneOperatorePerRigaVendita
        ' The change-operator command follows the same per-row operator flag as the column above.
        If CFGManager.GestioneOperatorePerRigaVendita Then
            cmdCambiaOperatore.Visible = Janus.Windows.UI.InheritableBoolean.True
            cmdCambiaOperatore.Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            cmdCambiaOperatore.Visible = Janus.Windows.UI.InheritableBoolean.False
            cmdCambiaOperatore.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If

        If CFGManager.LeggiDatiDaCassa Then
            ' A new receipt takes the configured default for fiscal printing. An archived one
            ' counts as fiscal when it has a fiscal number, so 0 gives False and 15 gives True.
            If mioSC Is Nothing Then
                ScontrinoFiscale = CFGManager.EmettiScontrinoFiscale
            Else
                ScontrinoFiscale = mioSC.NumeroScFiscale > 0
            End If
            chkFiscale.Checked = ScontrinoFiscale
            chkFiscale.Visible = True

            ' The order here matters. A hidden checkbox is unchecked first, and Stampa2oScontrino
            ' is read before the visibility is set from configuration, so a checkbox hidden at
            ' this point always gives False.
            If chkStampaScontrinoSupplementareCortesia.Visible = False Then chkStampaScontrinoSupplementareCortesia.Checked = False

            Stampa2oScontrino = chkStampaScontrinoSupplementareCortesia.Checked
            chkStampaScontrinoSupplementareCortesia.Visible = CFGManager.StampaScontrinoSupplementare
            ' The user can untick fiscal printing only when the configuration allows it.
            chkFiscale.Enabled = CFGManager.PermettiDisabilitazioneStampaFiscale
        Else
            ' Without reading data from the register, fiscal printing and the courtesy second
            ' receipt are both forced off and hidden.
            ScontrinoFiscale = False
            chkFiscale.Checked = False
            chkFiscale.Visible = False

            Stampa2oScontrino = False
            chkStampaScontrinoSupplementareCortesia.Checked = False
            chkStampaScontrinoSupplementareCortesia.Visible = False

        End If

        ' The additional receipt option is set outside the register-reading branch. It is shown or
        ' hidden, and pre-ticked, purely from configuration.
        chkStampaScontrinoSupplementareAggiuntivo.Visible = CFGManager.StampaScontrinoAggiuntivo
        chkStampaScontrinoSupplementareAggiuntivo.Checked = CFGManager.AttivaAutomaticamente2Scontrino

        ' This runs after the column setup above. It can hide Taglia and Colore further but never
        ' shows them again once hidden.
        ImpostazioniPersonalizzateGriglia()

        ' VistaCaricata is attached to LoadedObjectView on each of the 21 slots, from
        ' objCurrentView to objCurrentView20, that are set at this moment. A slot that is still
        ' Nothing now gets no handler.
        If frmDorvoRio.objCurrentView IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView1 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView1.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView2 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView2.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView3 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView3.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView4 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView4.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView5 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView5.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView6 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView6.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView7 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView7.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView8 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView8.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView9 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView9.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView10 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView10.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView11 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView11.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView12 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView12.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView13 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView13.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView14 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView14.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView15 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView15.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView16 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView16.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView17 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView17.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView18 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView18.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView19 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView19.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.objCurrentView20 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView20.LoadedObjectView, AddressOf VistaCaricata


        ' The same 21 slots, when set, get UnLoad attached to their UnloadedObjectView event.
        If frmDorvoRio.objCurrentView IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView1 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView1.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView2 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView2.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView3 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView3.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView4 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView4.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView5 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView5.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView6 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView6.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView7 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView7.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView8 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView8.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView9 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView9.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView10 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView10.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView11 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView11.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView12 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView12.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView13 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView13.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView14 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView14.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView15 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView15.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView16 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView16.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView17 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView17.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView18 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView18.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView19 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView19.UnloadedObjectView, AddressOf UnLoad
        If frmDorvoRio.objCurrentView20 IsNot Nothing Then AddHandler frmDorvoRio.objCurrentView20.UnloadedObjectView, AddressOf UnLoad

        'se non gestione visti cassa allora niente modulo visti cassa
        'non serve fare UnLoad in quando la UserControl del modulo visti non viene caricata se (qui) la gestione visti è disattivata
        cmdViewCassa.Visible = CFGManager.VisualizzaOperazioniCassa


        ' The quantity format is chosen from the decimal-quantity setting before the saved
        ' formatting is loaded.
        ImpostaColonnaQuantita()

        Me.CaricaFormattazioni()

        ' The touch panel is opened or closed at startup according to configuration.
        If CFGManager.ScontriniApriTouchAllAvvio Then
            ApriTouch()
        Else
            ChiudiTouch()

        End If

    End Sub

    ''' <summary>
    ''' Quantity cells and the column total share one format. With decimal quantities the format is
    ''' "n3", so 1.25 shows three decimals, and otherwise it is "n0" with no decimals.
    ''' </summary>
    Private Sub ImpostaColonnaQuantita()
        If CFGManager.QuantitaDecimale Then
            gridArticoli.RootTable.Columns("Quantita").FormatString = "n3"
            gridArticoli.RootTable.Columns("Quantita").TotalFormatString = "n3"
        Else
            gridArticoli.RootTable.Columns("Quantita").FormatString = "n0"
            gridArticoli.RootTable.Columns("Quantita").TotalFormatString = "n0"
        End If
    End Sub

    ''' <summary>
    ''' Applies the per-install hide flags to the grid columns, together with the promo columns,
    ''' alternating row colours and font sizes.
    ''' </summary>
    Private Sub ImpostazioniPersonalizzateGriglia()

        ' Any exception ends the block silently and skips every remaining setting after it. For
        ' example, a missing column name would leave the font sizes unchanged.
        Try
            gridArticoli.RootTable.Columns("IDOperatore").Visible = Not CFGManager.ScontriniNascondiOperatore
            gridArticoli.RootTable.Columns("Note").Visible = Not CFGManager.ScontriniNascondiNote
            gridArticoli.RootTable.Columns("PrezzoArticolo").Visible = Not CFGManager.ScontriniNascondiPrezzoAn
            gridArticoli.RootTable.Columns("Iva").Visible = Not CFGManager.ScontriniNascondiIva
            gridArticoli.RootTable.Columns("Stagione").Visible = Not CFGManager.ScontriniNascondiStagione
            ' Taglia and Colore are only ever hidden further here. A column already hidden by
            ' DisabilitaTagliaColore stays hidden.
            If gridArticoli.RootTable.Columns("Taglia").Visible Then gridArticoli.RootTable.Columns("Taglia").Visible = Not CFGManager.ScontriniNascondiTaglia
            If gridArticoli.RootTable.Columns("Colore").Visible Then gridArticoli.RootTable.Columns("Colore").Visible = Not CFGManager.ScontriniNascondiColore
            gridArticoli.RootTable.Columns("Aprossimazione").Visible = Not CFGManager.ScontriniNascondiApprossimazione
            gridArticoli.RootTable.Columns("imgPromo").Visible = CFGManager.AbilitaPromoArticolo
            gridArticoli.RootTable.Columns("desPromo").Visible = CFGManager.AbilitaPromoArticolo

            'colori atterniti
            gridArticoli.AlternatingColors = CFGManager.ScontriniRighePariDispari

            'font
            gridArticoli.RootTable.RowFormatStyle.FontSize = CFGManager.ScontriniDimensioniFontGriglia
            ' The Importo column uses a font one point larger than the other rows. For example, a
            ' configured size of 10 gives 11.
            gridArticoli.RootTable.Columns("Importo").CellStyle.FontSize = CFGManager.ScontriniDimensioniFontGriglia + 1

        Catch ex As Exception
            ' ogni eccezione va bene. serve solo a gestire il carciamento del form senza tirare pyccsirolo su tutto davanti al cliente...
        End Try


    End Sub


    ''' <summary>
    ''' Refreshes the five statistic controls and shows their group only when receipt statistics are
    ''' enabled. When they are disabled, the group is hidden and nothing is recalculated.
    ''' </summary>
    Private Sub AggiornaStatisticheScontrino()

        '----------------------------------------------------------------
        'campi nella pagina: da utilizzare solo se lo richiede il cliente
        '----------------------------------------------------------------
        If CFGManager.AbilitaStatisticheScontrino Then
            Statistica1.Valorizza()
            Statistica2.Valorizza()
            Statistica3.Valorizza()
            Statistica4.Valorizza()
            Statistica5.Valorizza()

            grpStatistiche.Visible = True
        Else
            grpStatistiche.Visible = False
        End If
        '----------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Returns the average receipt amount for one store, one register and the day window that
    ''' starts at data. The inner query negates Quantita*Prezzo for each movement row and sums it
    ''' per receipt code, and the join to ScontrinoT filters by register. The outer AVG then
    ''' averages those totals, so receipts worth 30 and 50 give "40.00".
    ''' </summary>
    Private Function CaricaMediaScontrino(ByVal negozio As String, ByVal data As Date, ByVal numerocassa As Integer) As String
        Dim DaData As Date = data
        Dim AData As Date = data
        ' The upper bound is exclusive and one day later, so the filter covers [data, data + 1
        ' day). If data carries a time, the window starts at that time rather than at midnight.
        AData = AData.AddDays(1)
        Dim risultato As Decimal
        Try
            Dim dcmd As System.Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT AVG(ISNULL(Importo, 0)) AS MediaScontrini FROM ( " + _
                                                                              "SELECT SUM(Quantita * Prezzo * - 1) AS Importo, CodiceDocumento AS CodiceScontrino FROM Movimento INNER JOIN ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa)GROUP BY CodiceDocumento) AS ImportoScontrini", _
                                                                              SQLDatabase.getDefaultOpenConnection())

            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            dcmd.Parameters.Item("@DaData").Value = DaData
            dcmd.Parameters.Item("@AData").Value = AData
            dcmd.Parameters.Item("@IDNegozio").Value = negozio
            dcmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            ' With no matching receipts, AVG returns NULL and ExecuteScalar gives DBNull. That
            ' does not parse, so risultato stays 0 and the function returns "0.00".
            Decimal.TryParse(dcmd.ExecuteScalar.ToString, risultato)

        Catch ex As Exception
            ' A connection or SQL error returns Nothing rather than a string, so callers see
            ' Nothing, not "0.00", on failure.
            Return Nothing
        End Try

        ' The result is formatted with two decimals, so 40 becomes "40.00" using the current
        ' culture's separator.
        Return risultato.ToString("0.00")
    End Function
    ''' <summary>
    ''' Returns the average price per item for the store, register and day, taken over all receipts
    ''' together without grouping. The total of negated Prezzo*Quantita is divided by the total of
    ''' negated Quantita, so 3 items worth 90 in all give "30.00".
    ''' </summary>
    Private Function CaricaMediaArticoli(ByVal negozio As String, ByVal data As Date, ByVal numerocassa As Integer) As String
        Dim DaData As Date = data
        Dim AData As Date = data
        AData = AData.AddDays(1)
        Dim risultato As Decimal
        Try
            ' With no rows both sums are NULL, the division is NULL and ISNULL makes it 0, which
            ' gives "0.00". If the rows exist but their quantities cancel to 0, the division by
            ' zero raises an SQL error and the function returns Nothing.
            Dim dcmd As System.Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT ISNULL(TotalePrezzo / Articoli, 0) AS MediaArticolo FROM ( " + _
                                                                              "SELECT SUM(Prezzo * Quantita * - 1) AS TotalePrezzo, SUM(Quantita * - 1) AS Articoli FROM Movimento INNER JOIN ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa)) AS PrezzoArticoli", _
                                                                              SQLDatabase.getDefaultOpenConnection())
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            dcmd.Parameters.Item("@DAData").Value = DaData
            dcmd.Parameters.Item("@AData").Value = AData
            dcmd.Parameters.Item("@IDNegozio").Value = negozio
            dcmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            ' The same parsing rule as the receipt average applies here. A value that cannot be
            ' parsed leaves risultato at 0.
            Decimal.TryParse(dcmd.ExecuteScalar.ToString, risultato)
        Catch ex As Exception
            Return Nothing
        End Try

        Return risultato.ToString("0.00")
    End Function

    ''' <summary>
    ''' Counts the receipts for the store, register and day whose negated quantity sum is exactly 1.
    ''' For example, receipts with net quantities 1, 1 and 3 give "2".
    ''' </summary>
    Private Function CaricaStatisticaScontriniSingoli(ByVal negozio As String, ByVal data As Date, ByVal numerocassa As Integer) As String
        Dim DaData As Date = data
        Dim AData As Date = data
        AData = AData.AddDays(1)
        Dim risultato As Decimal
        Try
            ' COUNT over an empty derived table returns 0, not NULL, so no matching receipts gives
            ' "0" instead of an error.
            Dim dcmd As System.Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) AS ScontriniSingoli FROM ( " + _
                                                                             "SELECT SUM(Quantita * - 1) AS Qta, CodiceDocumento AS CodiceScontrino FROM Movimento INNER JOIN ScontrinoT ON Movimento.CodiceDocumento = ScontrinoT.IDScontrinoTServer WHERE (Movimento.TipoDocumento = 'Scontrino') AND (Movimento.Data >= @DAData) AND (Movimento.Data < @AData) AND (Movimento.IDNegozio = @IDNegozio) AND (ScontrinoT.NumeroCassa = @NumeroCassa) GROUP BY CodiceDocumento HAVING (SUM(Quantita * - 1) = 1)" + _
                                                                             ") AS ScontriniSingoli", _
                                                                             SQLDatabase.getDefaultOpenConnection())

            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@DAData", MyCastDB.tipiDati.Data, 50))
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            dcmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))
            dcmd.Parameters.Item("@DAData").Value = DaData
            dcmd.Parameters.Item("@AData").Value = AData
            dcmd.Parameters.Item("@IDNegozio").Value = negozio
            dcmd.Parameters.Item("@NumeroCassa").Value = numerocassa
            Decimal.TryParse(dcmd.ExecuteScalar.ToString, risultato)
        Catch ex As Exception

            Return Nothing
        End Try

        ' The count is held in a Decimal and formatted with "0", so it shows with no decimals.
        Return risultato.ToString("0")
    End Function
End Class
