''' <summary>
''' A dialog for choosing one line from past receipts in a date range for one shop, to be used as a
''' returned item. A constructor stores the search code, shop and mode, and the Load handler copies
''' the default dates into the date pickers, fills the size and colour dropdowns and runs the first
''' search. VisualizzaResi picks one of three prepared commands from the mode flags, fills its
''' parameters and passes it to VisualizzaDati, which loads the grid. Confirming reads the current
''' grid row and calls InformazioniFiscali for the receipt's register, closure, date and number,
''' then builds an ArticoloReso that callers read through Articolo after the dialog closes.
''' Cancelling stores a placeholder ArticoloReso and closes with DialogResult.Cancel, while
''' confirming always closes with OK.
''' </summary>
Public Class frmResoSC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result of the dialog, returned by the Articolo property. It is Nothing from the constructor
    ''' until the user confirms or cancels, and it stays Nothing when the user confirms with no
    ''' current grid row.
    ''' </summary>
    Private mArticoloReso As DorvoRio.Manager.ScontrinoManager.ArticoloReso

#Region " Commands for database "
    ''' <summary>
    ''' The three search commands are built once in Init and reused for every search. Only their
    ''' parameter values change between runs, and VisualizzaDati gives them a connection just before
    ''' each fill.
    ''' </summary>
    Private cmdCercaResiInBarcode As Common.DbCommand
    Private cmdCercaResiInArticoli As Common.DbCommand
    Private cmdCercaResiInArticoliTGCL As Common.DbCommand

    ''' <summary>
    ''' All three queries share the same select list and joins and differ only in WHERE. Article and
    ''' barcode are a nested left join, so an article with several barcodes gives one row per
    ''' barcode, and DISTINCT drops only rows that are identical in every column. Descrizione comes
    ''' from Spezzato when Categoria is not '0'. Finale is the matching Movimento price, or 0 when
    ''' there is none. TotScReso and NumResi sum and count the ScontrinoD_DatiReso lines that point
    ''' to the same shop, register, closure and receipt number, so they describe the whole receipt,
    ''' not the single line. Receipts with Stato 'EL' are excluded, and both date bounds are
    ''' inclusive.
    ''' </summary>
    Private Sub Init()
        ' Comando per la ricerca degli di resi in base al barcode .
        cmdCercaResiInBarcode = DorvoRio.MyCastDB.NuovoCommand( _
            "SELECT DISTINCT Barcode.Barcode, Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, " & _
            "CASE WHEN ScontrinoD.Categoria <> '0' THEN Spezzato.Descrizione ELSE Articolo.Descrizione END AS Descrizione, " & _
            "Articolo.Marchio, " & _
            "ScontrinoD.Prezzo,ScontrinoD.PrezzoAn,ScontrinoD.Sconto,ScontrinoD.Deduzione,ScontrinoD.Quantita,ScontrinoD.Importo,ScontrinoD.Categoria,ScontrinoD.Peso," & _
            "ScontrinoT.Data,ScontrinoT.IDScontrinoTServer,ScontrinoD.IDScontrinoDServer,ScontrinoT.NumeroScontrinoCassa,ScontrinoD.AnnoAn,ScontrinoD.StagioneAn, coalesce(M.Prezzo,0) as Finale, ScontrinoT.Deduzione as DedTestata  ,ScontrinoT.Chiusura, ScontrinoT.NumeroCassa, coalesce(resi.importo,0) as TotScReso, coalesce(resi.NumRS,0) as NumResi " & _
            " " & _
            "FROM ScontrinoT INNER JOIN ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer LEFT OUTER JOIN Articolo LEFT OUTER JOIN Barcode ON Articolo.IDArticolo = Barcode.IDArticolo ON ScontrinoD.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN Spezzato ON ScontrinoD.IDArticolo = Spezzato.IDArticolo AND ScontrinoD.Categoria = Spezzato.Categoria " & _
            " left join (SELECT [IDNegozio] ,[NumeroCassaScOrigine] ,[NumeroScOrigine] ,[NumChiusuraScOrigine],SUM( ScontrinoD.Importo) as Importo, COUNT(1) as NumRS " & _
            "FROM [ScontrinoD_DatiReso] inner join ScontrinoD on ScontrinoD.IDScontrinoDServer=[ScontrinoD_DatiReso].IDScontrinoDServer group by [IDNegozio] ,[NumeroCassaScOrigine] ,[NumeroScOrigine] ,[NumChiusuraScOrigine]) " & _
            " as resi on ScontrinoT.IDNegozio=resi.IDNegozio and ScontrinoT.NumeroCassa=resi.NumeroCassaScOrigine and resi.NumChiusuraScOrigine=ScontrinoT.Chiusura and resi.NumeroScOrigine=ScontrinoT.NumeroScontrinoCassa " & _
            " LEFT JOIN Movimento as M on ScontrinoD.IDScontrinoTServer=M.CodiceDocumento AND ScontrinoD.IDScontrinoDServer=M.RigaDocumento " & _
            " " & _
            "WHERE (ScontrinoT.Data >= @DaData) AND (ScontrinoT.Data <= @AData) AND (Barcode.Barcode LIKE @Codice) " & _
            "AND (ScontrinoT.IDNegozio=@IDNegozio) " & _
            "AND (ScontrinoT.Stato<>'EL')" _
        )
        ' @Codice receives a prefix pattern because the search methods append "%". Rows whose
        ' article has no barcode drop out of this query because a NULL barcode never satisfies
        ' LIKE.
        cmdCercaResiInBarcode.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@DaData", MyCastDB.tipiDati.Data, 50))
        cmdCercaResiInBarcode.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
        cmdCercaResiInBarcode.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        cmdCercaResiInBarcode.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Comando per la ricerca degli resi per codice articolo le pezzature .
        cmdCercaResiInArticoli = DorvoRio.MyCastDB.NuovoCommand( _
            "SELECT DISTINCT Barcode.Barcode, Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, " & _
            "CASE WHEN ScontrinoD.Categoria <> '0' THEN Spezzato.Descrizione ELSE Articolo.Descrizione END AS Descrizione, " & _
            "Articolo.Marchio, " & _
            "ScontrinoD.Prezzo,ScontrinoD.PrezzoAn,ScontrinoD.Sconto,ScontrinoD.Deduzione,ScontrinoD.Quantita,ScontrinoD.Importo,ScontrinoD.Categoria,ScontrinoD.Peso," & _
            "ScontrinoT.Data ,ScontrinoT.IDScontrinoTServer,ScontrinoD.IDScontrinoDServer,ScontrinoT.NumeroScontrinoCassa,ScontrinoD.AnnoAn,ScontrinoD.StagioneAn, coalesce(M.Prezzo,0) as Finale, ScontrinoT.Deduzione as DedTestata  ,ScontrinoT.Chiusura, ScontrinoT.NumeroCassa, coalesce(resi.importo,0) as TotScReso, coalesce(resi.NumRS,0) as NumResi " & _
            "FROM ScontrinoT INNER JOIN ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer LEFT OUTER JOIN Articolo LEFT OUTER JOIN Barcode ON Articolo.IDArticolo = Barcode.IDArticolo ON ScontrinoD.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN Spezzato ON ScontrinoD.IDArticolo = Spezzato.IDArticolo AND ScontrinoD.Categoria = Spezzato.Categoria " & _
            " LEFT JOIN Movimento as M on ScontrinoD.IDScontrinoTServer=M.CodiceDocumento AND ScontrinoD.IDScontrinoDServer=M.RigaDocumento " & _
            " left join (SELECT [IDNegozio] ,[NumeroCassaScOrigine] ,[NumeroScOrigine] ,[NumChiusuraScOrigine],SUM( ScontrinoD.Importo) as Importo, COUNT(1) as NumRS " & _
            "FROM [ScontrinoD_DatiReso] inner join ScontrinoD on ScontrinoD.IDScontrinoDServer=[ScontrinoD_DatiReso].IDScontrinoDServer group by [IDNegozio] ,[NumeroCassaScOrigine] ,[NumeroScOrigine] ,[NumChiusuraScOrigine]) " & _
            " as resi on ScontrinoT.IDNegozio=resi.IDNegozio and ScontrinoT.NumeroCassa=resi.NumeroCassaScOrigine and resi.NumChiusuraScOrigine=ScontrinoT.Chiusura and resi.NumeroScOrigine=ScontrinoT.NumeroScontrinoCassa " & _
            "WHERE (ScontrinoT.Data >= @DaData) AND (ScontrinoT.Data <= @AData) AND (Articolo.Articolo LIKE @Codice) " & _
            "AND (ScontrinoT.IDNegozio=@IDNegozio) " & _
            "AND (ScontrinoT.Stato<>'EL')" _
        )
        cmdCercaResiInArticoli.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@DaData", MyCastDB.tipiDati.Data, 50))
        cmdCercaResiInArticoli.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
        cmdCercaResiInArticoli.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        cmdCercaResiInArticoli.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

        ' Comando per la ricerca degli resi per codice articolo e taglia e colore .
        cmdCercaResiInArticoliTGCL = DorvoRio.MyCastDB.NuovoCommand( _
                "SELECT DISTINCT Barcode.Barcode, Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, " & _
            "CASE WHEN ScontrinoD.Categoria <> '0' THEN Spezzato.Descrizione ELSE Articolo.Descrizione END AS Descrizione, " & _
            "Articolo.Marchio, " & _
            "ScontrinoD.Prezzo,ScontrinoD.PrezzoAn,ScontrinoD.Sconto,ScontrinoD.Deduzione,ScontrinoD.Quantita,ScontrinoD.Importo,ScontrinoD.Categoria,ScontrinoD.Peso," & _
            "ScontrinoT.Data ,ScontrinoT.IDScontrinoTServer,ScontrinoD.IDScontrinoDServer,ScontrinoT.NumeroScontrinoCassa,ScontrinoD.AnnoAn,ScontrinoD.StagioneAn, coalesce(M.Prezzo,0) as Finale, ScontrinoT.Deduzione as DedTestata  ,ScontrinoT.Chiusura, ScontrinoT.NumeroCassa, coalesce(resi.importo,0) as TotScReso, coalesce(resi.NumRS,0) as NumResi " & _
                "FROM ScontrinoT INNER JOIN ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer LEFT OUTER JOIN Articolo LEFT OUTER JOIN Barcode ON Articolo.IDArticolo = Barcode.IDArticolo ON ScontrinoD.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN Spezzato ON ScontrinoD.IDArticolo = Spezzato.IDArticolo AND ScontrinoD.Categoria = Spezzato.Categoria " & _
                " LEFT JOIN Movimento as M on ScontrinoD.IDScontrinoTServer=M.CodiceDocumento AND ScontrinoD.IDScontrinoDServer=M.RigaDocumento " & _
                " left join (SELECT [IDNegozio] ,[NumeroCassaScOrigine] ,[NumeroScOrigine] ,[NumChiusuraScOrigine],SUM( ScontrinoD.Importo) as Importo, COUNT(1) as NumRS " & _
                "FROM [ScontrinoD_DatiReso] inner join ScontrinoD on ScontrinoD.IDScontrinoDServer=[ScontrinoD_DatiReso].IDScontrinoDServer group by [IDNegozio] ,[NumeroCassaScOrigine] ,[NumeroScOrigine] ,[NumChiusuraScOrigine]) " & _
                " as resi on ScontrinoT.IDNegozio=resi.IDNegozio and ScontrinoT.NumeroCassa=resi.NumeroCassaScOrigine and resi.NumChiusuraScOrigine=ScontrinoT.Chiusura and resi.NumeroScOrigine=ScontrinoT.NumeroScontrinoCassa " & _
            "WHERE (ScontrinoT.Data >= @DaData) AND (ScontrinoT.Data <= @AData) AND (Articolo.Articolo LIKE @Codice) " & _
            " AND (Articolo.Taglia = @Taglia) AND (Articolo.Colore = @Colore) " & _
            "AND (ScontrinoT.IDNegozio=@IDNegozio) " & _
            "AND (ScontrinoT.Stato<>'EL')" _
        )
        cmdCercaResiInArticoliTGCL.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@DaData", MyCastDB.tipiDati.Data, 50))
        cmdCercaResiInArticoliTGCL.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
        cmdCercaResiInArticoliTGCL.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        cmdCercaResiInArticoliTGCL.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 50))
        cmdCercaResiInArticoliTGCL.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 50))
        cmdCercaResiInArticoliTGCL.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
    End Sub
#End Region

#Region " Form Properties "
    ''' <summary>
    ''' Read by the caller after ShowDialog returns. Check DialogResult as well: OK with Nothing
    ''' means nothing was selected, and Cancel returns the "NESSUNA SELEZIONE" placeholder.
    ''' </summary>
    Public ReadOnly Property Articolo() As DorvoRio.Manager.ScontrinoManager.ArticoloReso
        Get
            Return (mArticoloReso)
        End Get
    End Property
#End Region

#Region " Load Form "
    ''' <summary>
    ''' Binds the grid's "Taglie" and "Colori" dropdowns to the lists that DesvarManager.leggi
    ''' returns for "TAGLIA" and "COLORE". The manager is needed only for these two reads.
    ''' </summary>
    Private Sub caricaTaglieColori()
        Dim mDesvar As DorvoRio.fendalia.common.DesvarManager
        mDesvar = New DorvoRio.fendalia.common.DesvarManager
        CType(Me.GridEX.DropDowns("Taglie"), Janus.Windows.GridEX.GridEX).SetDataBinding(mDesvar.leggi("TAGLIA", ""), "Taglia")
        CType(Me.GridEX.DropDowns("Colori"), Janus.Windows.GridEX.GridEX).SetDataBinding(mDesvar.leggi("COLORE", ""), "Colore")
        mDesvar = Nothing
    End Sub

    ''' <summary>
    ''' Errors from the fill are shown here, and the grid keeps its previous contents. The
    ''' command gets its connection only for this fill, and the grid keeps the filled DataTable
    ''' after the connection closes.
    ''' </summary>
    Private Sub VisualizzaDati(ByVal cmdSelect As System.Data.Common.DbCommand, Optional ByVal ColumnsVisible() As Boolean = Nothing)
        Try
            Dim mTable As DataTable
            Dim mDataAdapter As Common.DbDataAdapter

            ' A new table on each search replaces the grid's data rather than adding to the
            ' previous result.
            mTable = New DataTable("Select")
            mDataAdapter = DorvoRio.MyCastDB.NuovoDataAdapter(cmdSelect)
            Using cnSito As Common.DbConnection = DorvoRio.fendalia.common.SQLDatabase.getNewOpenConnection()
                ' The command must be given the connection before Fill. Using then closes the
                ' connection, while the grid keeps the filled table.
                cmdSelect.Connection = cnSito
                mDataAdapter.Fill(mTable)
                Me.GridEX.DataSource = mTable
                ' Moves focus to the grid so the user can pick a row straight away.
                Me.GridEX.Select()
            End Using
            mDataAdapter = Nothing
            mTable = Nothing
        Catch ex As Exception
            DorvoRio.frmMsgBox.MostraMessaggio("Errore in ricerca resi: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region " Eventi associati ai pulsanti o alla tastiera "

    ''' <summary>
    ''' Builds the result from the current grid row and closes the dialog. If a cast fails, for
    ''' example a DBNull in Prezzo or Quantita, the exception is swallowed before DialogResult is
    ''' set, so the dialog stays open with no message and mArticoloReso keeps its previous value.
    ''' </summary>
    Private Sub ConfermaEdEsci()
        Dim mScontrino As String
        Dim mChiusura As String
        Dim mData As String
        Dim mMatricola As String
        Dim mDeduzione As Decimal
        Dim cassa As String
        Try
            ' With no current row the dialog still closes with OK, and the caller receives Nothing
            ' from Articolo.
            If Me.GridEX.GetRow Is Nothing Then
                mArticoloReso = Nothing
            Else
                ' The return value is not checked. When no line matches, the strings come back
                ' empty and mDeduzione keeps its initial 0, because the function leaves Deduzione
                ' untouched in that case. Register, closure, date and receipt number come from
                ' this re-query, not from the grid.
                InformazioniFiscali(GridEX.GetValue("IDScontrinoTServer"), GridEX.GetValue("IDScontrinoDServer"), mIDNegozio, cassa, mChiusura, mData, mMatricola, mScontrino, mDeduzione)
                ' The arguments are positional and must keep this order, which AnnullaEdEsci
                ' repeats. The names passed to GetValue must equal the SQL column aliases.
                ' ToString turns a DBNull cell into an empty string, but CType of DBNull to
                ' Decimal or Long throws.
                mArticoloReso = New DorvoRio.Manager.ScontrinoManager.ArticoloReso( _
                    GridEX.GetValue("IDArticolo").ToString(), GridEX.GetValue("Barcode").ToString(), GridEX.GetValue("Articolo").ToString(), GridEX.GetValue("Taglia").ToString(), GridEX.GetValue("Colore").ToString(), _
                    GridEX.GetValue("Descrizione").ToString(), GridEX.GetValue("Marchio").ToString(), CType(GridEX.GetValue("Prezzo"), Decimal), CType(GridEX.GetValue("Sconto"), Decimal), CType(GridEX.GetValue("Deduzione"), Decimal), CType(GridEX.GetValue("Quantita"), Long), CType(GridEX.GetValue("Importo"), Decimal), CType(GridEX.GetValue("Categoria"), Long), CType(GridEX.GetValue("Peso"), Decimal), CType(GridEX.GetValue("AnnoAn"), String), CType(GridEX.GetValue("StagioneAn"), String), mData, mScontrino, mChiusura, cassa, mIDNegozio, mMatricola, mDeduzione, CType(GridEX.GetValue("PrezzoAn"), Decimal) _
                )
            End If
            ' OK is set even when the result is Nothing.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads fiscal data for one receipt line. When no line matches, the function returns False
    ''' and blanks the strings, while Deduzione keeps the caller's value. Deduzione is the line's
    ''' PrezzoAn minus the movement price, e.g. 50 - 40 gives 10, and 0 for a line with no
    ''' movement row.
    ''' </summary>
    Private Function InformazioniFiscali(ByVal idScontrinoTServer As Integer, ByVal idScontrinoDServer As Integer, ByVal IDNegozio As String, ByRef cassa As String, ByRef Chiusura As String, ByRef data As String, ByRef Matricola As String, ByRef Scontrino As String, ByRef Deduzione As Decimal) As Boolean
        Using cnSito As Common.DbConnection = DorvoRio.fendalia.common.SQLDatabase.getNewOpenConnection()
            Dim cmd As Common.DbCommand
            Dim rs As Common.DbDataReader
            ' The result stays False unless a row is read.
            InformazioniFiscali = False
            ' The two IDs are Integers and are written into the SQL as digits, while the shop is
            ' passed as a parameter. The Movimento join is a left join, so a line with no movement
            ' still returns a row and coalesce gives Deduzione 0.
            cmd = DorvoRio.MyCastDB.NuovoCommand("SELECT T.[IDNegozio],[NumeroScontrinoCassa],[NumeroCassa],T.Chiusura, T.[Data],T.[Note],  coalesce(D.PrezzoAn - M.Prezzo, 0) as Deduzione " & _
            " " & _
                "FROM [ScontrinoT] as T  " & _
            " inner join [ScontrinoD] as D on T.IDScontrinoTServer=D.IDScontrinoTServer " & _
            " left join Movimento as M on M.CodiceDocumento=D.IDScontrinoTServer AND  M.RigaDocumento=D.IDScontrinoDServer " & _
             " Where T.IDScontrinoTServer = " & idScontrinoTServer.ToString & " AND D.IDScontrinoDServer = " & idScontrinoDServer.ToString & " AND T.IDNegozio=@IDNegozio ", cnSito)
            cmd.Parameters.Add(DorvoRio.MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters("@IDNegozio").Value = IDNegozio
            rs = cmd.ExecuteReader()

            If rs.Read = True Then
                If Not rs.Item("NumeroCassa") Is DBNull.Value Then
                    cassa = rs.Item("NumeroCassa").ToString
                Else
                    cassa = ""
                End If
                If Not rs.Item("Chiusura") Is DBNull.Value Then
                    ' Going through CInt normalises the text, so a stored "007" becomes "7". If
                    ' the column is DBNull, Chiusura keeps whatever the caller passed in.
                    Chiusura = CInt(rs.Item("Chiusura").ToString).ToString("0")
                End If
                ' A closure of 0 falls back to the Note text. Chiusura takes the part after the
                ' first "{" up to the next "}", so "x{15}y" gives "15". A note without both braces
                ' leaves "0", and a DBNull note gives "".
                If Chiusura = "0" Then
                    If Not rs.Item("Note") Is DBNull.Value Then
                        Dim estraiChiusura As String = rs.Item("Note").ToString
                        If estraiChiusura.Contains("{") And estraiChiusura.Contains("}") Then
                            estraiChiusura = estraiChiusura.Substring(estraiChiusura.IndexOf("{"c) + 1)
                            estraiChiusura = estraiChiusura.Substring(0, estraiChiusura.IndexOf("}"))
                            Chiusura = estraiChiusura
                        End If
                    Else
                        Chiusura = ""
                    End If
                End If
                If Not rs.Item("Data") Is DBNull.Value Then
                    data = rs.Item("Data").ToString
                Else
                    data = ""
                End If
                ' The fiscal serial comes from the register configuration, not from the receipt
                ' row.
                Matricola = Manager.CFGManager.CassaMatricolaFiscale
                If Not rs.Item("NumeroScontrinoCassa") Is DBNull.Value Then
                    Scontrino = rs.Item("NumeroScontrinoCassa").ToString
                Else
                    Scontrino = ""
                End If
                ' coalesce in the query means this column is never DBNull, so CDec does not fail
                ' on a line with no movement.
                Deduzione = CDec(rs.Item("Deduzione"))
                InformazioniFiscali = True
            Else
                cassa = ""
                Chiusura = ""
                data = ""
                Matricola = ""
                Scontrino = ""
                InformazioniFiscali = False
            End If
        End Using
    End Function
    ''' <summary>
    ''' The placeholder puts "NESSUNA SELEZIONE" in the IDArticolo position and zero in the amounts.
    ''' Peso is 1 and every other string is empty. Unlike a confirm on an empty grid, the result
    ''' here is never Nothing.
    ''' </summary>
    Private Sub AnnullaEdEsci()
        mArticoloReso = New DorvoRio.Manager.ScontrinoManager.ArticoloReso("NESSUNA SELEZIONE", "", "", "", "", "", "", 0, 0, 0, 0, 0, 0, 1, "", "", "", "", "", "", "", "", 0, 0)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        AnnullaEdEsci()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ConfermaEdEsci()
    End Sub

    ''' <summary>
    ''' Enter confirms the current row, Escape cancels, and F10 searches again with the dates now in
    ''' the pickers.
    ''' </summary>
    Private Sub frmResoSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ConfermaEdEsci()
            Case Keys.Escape
                AnnullaEdEsci()
            Case Keys.F10
                VisualizzaResi()
        End Select
    End Sub

    ''' <summary>
    ''' The pickers must be set before VisualizzaResi because the search reads its dates back from
    ''' the pickers, not from the fields. The constructor's dates reach the query only through these
    ''' two assignments.
    ''' </summary>
    Private Sub frmResoSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.ccGiornoFine.Value = DataFine
        Me.ccGiornoInizio.Value = DataInizio
        caricaTaglieColori()
        VisualizzaResi()
    End Sub
#End Region

#Region " Variable for Form "
    ''' <summary>
    ''' Default search window set by the constructors and overwritten from the pickers on every
    ''' search.
    ''' </summary>
    Dim DataInizio As Date
    Dim DataFine As Date
    ''' <summary>
    ''' When True the barcode query is used and blnPerTagliaColore is ignored.
    ''' </summary>
    Dim mCercaInBarcode As Boolean
    Dim mCodiceRicerca As String
    ''' <summary>
    ''' Set only by the five-argument constructor and used only when blnPerTagliaColore is True.
    ''' </summary>
    Dim mTagliaRicerca As String
    Dim mColoreRicerca As String
    Dim mIDNegozio As String
    Dim blnPerTagliaColore As Boolean        ' Se false effettuo la ricerca solo per codice, altrimenti per codice taglia e colore
#End Region

#Region " Form costructure "
    ''' <summary>
    ''' Init runs after InitializeComponent, so the commands exist before Load triggers the first
    ''' search. This overload searches by code alone.
    ''' </summary>
    Public Sub New(ByVal CodiceRicerca As String, ByVal IDNegozio As String, ByVal CercaInBarcode As Boolean)
        MyBase.New()

        mArticoloReso = Nothing
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Initializza le parti dinamiche, le query
        Init()
        blnPerTagliaColore = False
        mCercaInBarcode = CercaInBarcode
        mCodiceRicerca = CodiceRicerca
        mIDNegozio = IDNegozio
        ' DateSerial moves a day below 1 back into earlier months. On the 5th with
        ' GiorniRicercaResi = 10, the day argument is -5 and the result falls in the previous
        ' month. The time is midnight, so the whole first day is included, while DataFine keeps
        ' the current time.
        DataInizio = DateSerial(Now.Year, Now.Month, Now.Day - Manager.CFGManager.GiorniRicercaResi)
        DataFine = Now
    End Sub

    ''' <summary>
    ''' Same as the code-only constructor but switches to the size and colour query. That query runs
    ''' only when CercaInBarcode is False.
    ''' </summary>
    Public Sub New(ByVal CodiceRicerca As String, ByVal TagliaRicerca As String, ByVal ColoreRicerca As String, ByVal IDNegozio As String, ByVal CercaInBarcode As Boolean)
        MyBase.New()

        mArticoloReso = Nothing
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Initializza le parti dinamiche, le query
        Init()
        blnPerTagliaColore = True
        mCercaInBarcode = CercaInBarcode
        mCodiceRicerca = CodiceRicerca
        mTagliaRicerca = TagliaRicerca
        mColoreRicerca = ColoreRicerca
        mIDNegozio = IDNegozio
        DataInizio = DateSerial(Now.Year, Now.Month, Now.Day - Manager.CFGManager.GiorniRicercaResi)
        DataFine = Now
    End Sub

#End Region

#Region " Ricerca Resi per barcode "

    ''' <summary>
    ''' Reads the dates from the pickers on every call, so a change the user makes applies on the
    ''' next search. It chooses barcode search first, then article with size and colour, then
    ''' article code alone.
    ''' </summary>
    Private Sub VisualizzaResi()
        DataInizio = ccGiornoInizio.Value
        DataFine = ccGiornoFine.Value

        If mCercaInBarcode Then
            RicercaResiPerBarcode(mCodiceRicerca, DataInizio, DataFine)
        Else
            If blnPerTagliaColore Then
                RicercaResiPerCodiceArticoloTagliaColore(mCodiceRicerca, mTagliaRicerca, mColoreRicerca, DataInizio, DataFine)
            Else
                RicercaResiPerCodiceArticolo(mCodiceRicerca, DataInizio, DataFine)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The code becomes a prefix pattern: "123" gives "123%" and matches every barcode starting
    ''' with 123, and an empty code gives "%", which matches every barcode. Any "%" or "_" typed in
    ''' the code also acts as a LIKE wildcard. VisualizzaDati shows its own errors, so this Catch
    ''' sees only failures while the parameters are being set.
    ''' </summary>
    Private Sub RicercaResiPerBarcode(ByVal Barcode As String, ByVal DaData As Date, ByVal AData As Date)
        Try
            cmdCercaResiInBarcode.Parameters("@DaData").Value = DaData
            cmdCercaResiInBarcode.Parameters("@AData").Value = AData
            cmdCercaResiInBarcode.Parameters("@Codice").Value = Barcode & "%"
            cmdCercaResiInBarcode.Parameters("@IDNegozio").Value = mIDNegozio
            VisualizzaDati(cmdCercaResiInBarcode)
        Catch ex As Exception
            DorvoRio.frmMsgBox.MostraMessaggio("Errore in ricerca resi per barcode: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same prefix rule on the article code. There is no Try here, so errors before the
    ''' fill reach the caller.
    ''' </summary>
    Private Sub RicercaResiPerCodiceArticolo(ByVal Articolo As String, ByVal DaData As Date, ByVal AData As Date)
        cmdCercaResiInArticoli.Parameters("@DaData").Value = DaData
        cmdCercaResiInArticoli.Parameters("@AData").Value = AData
        cmdCercaResiInArticoli.Parameters("@Codice").Value = Articolo & "%"
        cmdCercaResiInArticoli.Parameters("@IDNegozio").Value = mIDNegozio
        VisualizzaDati(cmdCercaResiInArticoli)
    End Sub

    ''' <summary>
    ''' The article code is a prefix, while size and colour must match exactly.
    ''' </summary>
    Private Sub RicercaResiPerCodiceArticoloTagliaColore(ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal DaData As Date, ByVal AData As Date)
        cmdCercaResiInArticoliTGCL.Parameters("@DaData").Value = DaData
        cmdCercaResiInArticoliTGCL.Parameters("@AData").Value = AData
        cmdCercaResiInArticoliTGCL.Parameters("@Codice").Value = Articolo & "%"
        cmdCercaResiInArticoliTGCL.Parameters("@Taglia").Value = Taglia
        cmdCercaResiInArticoliTGCL.Parameters("@Colore").Value = Colore
        cmdCercaResiInArticoliTGCL.Parameters("@IDNegozio").Value = mIDNegozio
        VisualizzaDati(cmdCercaResiInArticoliTGCL)
    End Sub

#End Region

#Region " Eventi sulla griglia "

    ''' <summary>
    ''' A double-click confirms with the row that becomes current, just like Enter or OK.
    ''' </summary>
    Private Sub GridEX_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles GridEX.RowDoubleClick
        ConfermaEdEsci()
    End Sub
    ''' <summary>
    ''' Runs the search again with the dates now in the pickers.
    ''' </summary>
    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        VisualizzaResi()
    End Sub
    Private Sub GridEX_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX.FormattingRow
    End Sub
#End Region

End Class
