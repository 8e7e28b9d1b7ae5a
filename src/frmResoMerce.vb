' Lets the user enter rows of a returned-goods list in a Janus GridEX grid and hands the finished
' rows back to the caller through ArticoliResi. The constructor stores the pricing options, then
' CaricaRighe binds the grid to an empty table whose column shapes come from a constant-only
' query. Editing a Barcode cell runs frmDorvoRio.RicercaArticolo, and VisualizzaArticoloScelto
' fills the current row with prices computed either at cost or from a price band, using the shared
' fields mMovimentaAlCosto, mIDNegozio and mDataDoc. OK or F10 copies every grid row into the list
' and closes, while Cancel or F4 empties the list and closes.
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports DorvoRio.Manager.ValoriRiga
Imports DorvoRio.Manager.ScontrinoManager
Imports DorvoRio.Manager.ArticoliManager

Public Class frmResoMerce

    ''' <summary>
    ''' Filled only by Chiudi and emptied by Annulla, so after the dialog closes it holds the rows
    ''' on OK and nothing on cancel.
    ''' </summary>
    Private mArticoliResi As New List(Of SelectTaglieColori.ArticoloSelezionato)
    ''' <summary>
    ''' When True, rows are valued at Articolo.Costo with price band -1 and no discount, and the
    ''' price column is captioned "Costo".
    ''' </summary>
    Private mMovimentaAlCosto As Boolean = False
    Private mIDNegozio As String = ""
    ''' <summary>
    ''' Keeps today's date unless the constructor receives a DataDoc.
    ''' </summary>
    Private mDataDoc As Date = Now.Date


    ''' <summary>
    ''' Returns the field itself rather than a copy, so the caller sees whatever Chiudi or Annulla
    ''' left in it.
    ''' </summary>
    Public ReadOnly Property ArticoliResi() As List(Of SelectTaglieColori.ArticoloSelezionato)
        Get
            Return mArticoliResi
        End Get
    End Property

    Private Sub gridArticoli_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles gridArticoli.UpdatingCell
        Try

            Select Case e.Column.Key

                Case "Quantita"

                    Dim ValoreNuovo As Integer = 0

                    ' A quantity is kept only when it parses as an Int32 and is not above
                    ' CFGManager.MaxQtaRiga; the empty Then branch leaves the typed value in
                    ' place.
                    If Int32.TryParse(e.Value, ValoreNuovo) AndAlso CInt(e.Value) <= CFGManager.MaxQtaRiga Then

                    Else

                        frmDorvoRio.segnalaErrore("La quantità '" & CStr(e.Value) & "' non è accettabile!")
                        ' Cancelling the edit and restoring InitialValue puts back the previous
                        ' quantity.
                        e.Cancel = True
                        e.Value = e.InitialValue

                    End If


                Case "Barcode"

                    ' A Nothing result means no article was found, "NESSUNA SELEZIONE" means the
                    ' search ended without a choice, and any other string identifies the article
                    ' used to build Articolo.
                    Dim strDescrizioneRicerca As String = frmDorvoRio.RicercaArticolo(Me.gridArticoli.GetValue("Barcode").ToString(), Nothing, False, "%", "", Nothing)

                    If strDescrizioneRicerca Is Nothing Then

                        frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                        Me.gridArticoli.CancelCurrentEdit()
                        e.Cancel = True

                    ElseIf strDescrizioneRicerca <> "NESSUNA SELEZIONE" Then

                        Dim Articolo As New ArticoliManager.Articolo(strDescrizioneRicerca)

                        ' Filling the row can only succeed or throw, so failures reach the Catch
                        ' below and cancel the edit.
                        If VisualizzaArticoloScelto(Articolo, 1) Then

                            'Se ho letto il codice da seriale lo verifico poichè potrebbe essere un carattere parassita....
                            If e.Value.ToString.Length < CFGManager.LunghezzaMinBarcode Then

                                If Not Articolo.Barcode Is Nothing AndAlso Articolo.Barcode <> "" Then

                                    ''è arrivato  il codice barre della taglia colore e devo confrontare solo quello della taglia colore..non 
                                    ''devo confrontare il codice principale
                                    e.Value = Articolo.Barcode

                                Else

                                    e.Value = strDescrizioneRicerca

                                End If

                            End If

                        Else

                            Me.gridArticoli.CancelCurrentEdit()
                            e.Cancel = True

                        End If

                    Else

                        Me.gridArticoli.CancelCurrentEdit()
                        e.Cancel = True '' annulliamo il cambiamento

                    End If

            End Select


        Catch ex As Exception

            ' Errors are logged and the edit is cancelled instead of the exception leaving the
            ' grid event.
            MyLog.SystemError("frmresoMerce", "Errore in gridArticoli.UpdatingCell", ex)

            e.Cancel = True

        Finally

            ' Every cancelled path, including the Catch, selects the cell text so the user can
            ' type over it straight away.
            If e.Cancel Then
                Me.gridArticoli.SelectCurrentCellText()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Computes one row's values from Articolo and writes them into the grid's current row.
    ''' Example, not at cost: list price 10, band price 8, band discount 10 gives a deduction of 10
    ''' - 8 = 2, then 2 - Round(10 * 10 / 100) = 1, plus the rounding gap from
    ''' CalcolaApprossimazione.
    ''' </summary>
    Private Function VisualizzaArticoloScelto(ByVal Articolo As Manager.ArticoliManager.Articolo, Optional ByVal Quantita As Decimal = 1) As Boolean

        Try

            Dim DeduzioneImporto As Decimal = 0
            Dim Quant As Decimal = Quantita
            Dim Descrizione As String = Articolo.Descrizione
            Dim Categoria As Long = 0
            Dim Peso As Decimal = 1
            Dim PrezzoFornitura As Decimal = 0
            Dim Costo As Decimal = Articolo.Costo
            Dim FasciaPrezzo As Integer
            Dim PrezzoArticolo As Decimal
            Dim Sconto As Decimal
            Dim PrezzoFascia As Decimal
            Dim CostoArticolo As Decimal


            If mMovimentaAlCosto Then

                FasciaPrezzo = -1
                PrezzoFascia = 0
                Sconto = 0
                PrezzoArticolo = Costo
                CostoArticolo = Costo

            Else

                ' The configured band is used only when its price differs from the plain price,
                ' otherwise band 0; PrezzoFascia is then read for whichever band was chosen.
                FasciaPrezzo = IIf(Articolo.PrezzoPerFascia(CFGManager.FasciaPrezzo, mIDNegozio, mDataDoc) <> Articolo.Prezzo(mIDNegozio, mDataDoc), CFGManager.FasciaPrezzo, 0)
                PrezzoFascia = Articolo.PrezzoPerFascia(FasciaPrezzo, mIDNegozio, mDataDoc)
                Sconto = Articolo.ScontoPerFascia(FasciaPrezzo)
                PrezzoArticolo = PrezzoFascia
                CostoArticolo = Articolo.Prezzo(mIDNegozio, mDataDoc)

            End If

            ' A zero cost falls back to the price, which makes the price difference zero.
            If CostoArticolo = 0 Then CostoArticolo = PrezzoArticolo

            DeduzioneImporto = CostoArticolo - PrezzoArticolo
            ' The discount is taken off only when there is both a discount and a nonzero price
            ' difference, rounded to two decimals away from zero.
            If Sconto <> 0 And DeduzioneImporto <> 0 Then
                DeduzioneImporto = DeduzioneImporto - Decimal.Round(CostoArticolo * Sconto / 100, 2, MidpointRounding.AwayFromZero)
            End If
            DeduzioneImporto = DeduzioneImporto + CalcolaApprossimazione(Quant, PrezzoArticolo)

            ' ValoriRiga derives the discounted price, final amount and deduction written to the
            ' grid below.
            Dim valoriRiga As New Manager.ValoriRiga(CostoArticolo, Quant, Sconto, DeduzioneImporto, TipoVendita.VEN)

            ' The Barcode column gets the article's own barcode, or IdArticolo when that is empty.
            If Not Articolo.Barcode Is Nothing AndAlso Articolo.Barcode <> "" Then

                Me.gridArticoli.SetValue("Barcode", Articolo.Barcode)

            Else

                Me.gridArticoli.SetValue("Barcode", Articolo.IdArticolo)

            End If

            Me.gridArticoli.SetValue("IDArticolo", Articolo.IdArticolo)
            Me.gridArticoli.SetValue("Articolo", Articolo.Articolo)
            Me.gridArticoli.SetValue("Taglia", Articolo.Taglia)
            Me.gridArticoli.SetValue("Colore", Articolo.Colore)
            Me.gridArticoli.SetValue("Descrizione", Descrizione)
            Me.gridArticoli.SetValue("CostoArticolo", CostoArticolo)
            Me.gridArticoli.SetValue("PrezzoArticolo", PrezzoArticolo)
            Me.gridArticoli.SetValue("Prezzo", valoriRiga.PrezzoScontato)
            Me.gridArticoli.SetValue("Quantita", valoriRiga.Quantita)
            Me.gridArticoli.SetValue("Sconto", valoriRiga.Sconto)
            Me.gridArticoli.SetValue("Importo", valoriRiga.ImportoFinale)
            Me.gridArticoli.SetValue("Deduzione", valoriRiga.DeduzioneImporto)
            Me.gridArticoli.SetValue("Categoria", Categoria)
            Me.gridArticoli.SetValue("Peso", Peso)
            ' Season "C" becomes "CCC"; any other season is joined with Anno.
            Me.gridArticoli.SetValue("Stagione", IIf(Articolo.Stagione = "C", "CCC", Articolo.Stagione & Articolo.Anno))
            Me.gridArticoli.SetValue("InStagione", True)
            Me.gridArticoli.SetValue("FasciaPrezzo", FasciaPrezzo)
            Me.gridArticoli.SetValue("PrezzoFascia", PrezzoFascia)


            ' Errors never return False: they are logged and rethrown wrapped, so the caller's
            ' Catch handles them.
            Return True

        Catch ex As Exception
            MyLog.SystemError("frmResoMerce", "Errore in VisualizzaArticoloScelto", ex)
            Throw New Exception("Errore in VisualizzaArticoloScelto", ex)


        End Try

    End Function

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    ''' <summary>
    ''' Clearing before closing makes sure a caller reading ArticoliResi after a cancel gets an
    ''' empty list.
    ''' </summary>
    Private Sub Annulla()

        mArticoliResi.Clear()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Chiudi()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch from every grid row, so earlier calls leave no duplicates; if
    ''' a row fails to convert, a message is shown and the form stays open.
    ''' </summary>
    Private Sub Chiudi()
        Try

            mArticoliResi.Clear()

            For Each Riga As Janus.Windows.GridEX.GridEXRow In Me.gridArticoli.GetRows

                mArticoliResi.Add(New SelectTaglieColori.ArticoloSelezionato(Riga.Cells.Item("IDArticolo").Value, Riga.Cells.Item("Quantita").Value, Riga.Cells.Item("Articolo").Value, Riga.Cells.Item("Taglia").Value, Riga.Cells.Item("Colore").Value))

            Next

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nell'inserimento degli articoli resi:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub


#Region "Carica Articoli"

    Private Sub CaricaRighe()

        Try

            Dim cmd As System.Data.Common.DbCommand = MyCastDB.NuovoCommand

            Dim LoadIDTable As New DataTable("LoadID")

            Dim da As System.Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)

            ' The constant expressions fix each column's name and type for the grid, text for ''
            ' and numbers for 0 or 0.0, and the filter on a fixed IDArticolo restricts the rows to
            ' that value.
            cmd.CommandText = "SELECT '' AS IDArticolo, '' AS Articolo, '' AS Taglia, '' AS Colore, '' AS  Descrizione, " & _
                                       " 0.0 AS PrezzoArticolo, 0.0 AS CostoArticolo, 0.0 AS Prezzo,0 AS Quantita, 0 AS Sconto, " & _
                                       " 0.0 AS Deduzione, 0.0 AS Importo,'' AS SyncCS, 1 AS Categoria, 1 AS Peso," & _
                                       "0 AS FasciaPrezzo, 0.0 AS PrezzoFascia, '' AS Barcode, '' AS Stagione" & _
                                       " FROM Articolo " & _
                                       " WHERE IDArticolo= '----'"

            ' The connection is attached to the command and kept open only for the Fill.
            Using conn As System.Data.Common.DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = conn
                da.Fill(LoadIDTable)
                Me.gridArticoli.DataSource = LoadIDTable
            End Using

            'fine using connessione al database
            da = Nothing
            LoadIDTable = Nothing

            ' Editing starts on a text-box click and the cursor is placed on the Barcode column,
            ' so the first input goes to the lookup.
            Me.gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.OnTextBoxClick
            Me.gridArticoli.Col = Me.gridArticoli.RootTable.Columns("Barcode").Position

            Me.gridArticoli.Select()

        Catch ex As Exception
            MyLog.SystemError("frmResoMerce", "Errore in CaricoRighe", ex)
            ' A second, user-facing log entry adds the inner exception's message when there is
            ' one.
            MyLog.UserError("frmResoMerce", "Errore in Caricamento dati Righe Bolla: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"))

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The options must be stored before CaricaRighe runs, because the grid is loaded here and row
    ''' pricing later reads these fields.
    ''' </summary>
    Public Sub New(Optional ByVal movimentaAlCosto As Boolean = False, Optional ByVal IDNegozio As String = "", Optional ByVal DataDoc As Object = Nothing)

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mMovimentaAlCosto = movimentaAlCosto
        mIDNegozio = IDNegozio
        ' The document date changes only when DataDoc is supplied.
        If DataDoc IsNot Nothing Then Date.TryParse(DataDoc, mDataDoc)

        CaricaRighe()

    End Sub

    ''' <summary>
    ''' F4 behaves like the cancel button and F10 like OK.
    ''' </summary>
    Private Sub frmResoMerce_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.F4
                Annulla()

            Case Keys.F10
                Chiudi()

        End Select

    End Sub

    Private Sub frmResoMerce_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Visual styles are registered on Load, and then the price column caption is set to match
        ' the pricing mode.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        impostagriglia()
    End Sub

    Private Sub impostagriglia()

        If mMovimentaAlCosto Then
            gridArticoli.RootTable.Columns("PrezzoArticolo").Caption = "Costo"
        Else
            gridArticoli.RootTable.Columns("PrezzoArticolo").Caption = "Prezzo"
        End If

    End Sub

    ''' <summary>
    ''' The rounding gap of a row: the unit price as rounded by the settings times the quantity,
    ''' less the exact amount rounded to the cent (ValoriRiga.Approssimazione).
    ''' </summary>
    Private Function CalcolaApprossimazione(ByVal Quantita As Decimal, ByVal Prezzo As Decimal) As Decimal
        ' With zero discount and zero deduction, the only value taken from the new ValoriRiga is
        ' its rounding gap for this price and quantity.
        Return New Manager.ValoriRiga(Prezzo, Quantita, 0, 0, TipoVendita.VEN).Approssimazione
    End Function

End Class
