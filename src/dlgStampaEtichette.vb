' Shows the lines of PL or ORD documents in a grid with the labels each line still needs, lets the
' user tick rows and edit a per-article price, and returns the chosen labels. The constructor
' builds the SQL text, and the Load handler then runs it through the table adapter, so the query
' must be set before the form loads. Load fills in the quantity still to print and the starting
' price for each row, and editing a price copies it to every row of the same article. OK records a
' price change for each row and builds the list that ListaEtichette returns and SalvaElenco logs
' to TrackPrint. Cancel clears that list.
Imports DorvoRio.Manager

Public Class dlgStampaEtichette
    ''' <summary>
    ''' One label line chosen in OK_Button_Click, with qta as the number of labels to print for grid
    ''' row IDRiga. SalvaElenco writes it to TrackPrint.
    ''' </summary>
    Public Class EtichettaInStampa
        Public idArticolo As String
        Public Articolo As String
        Public qta As Integer
        Public Sconto As Integer
        Public PrezzoOriginale As Decimal
        Public IDRiga As Integer

        ''' <summary>
        ''' Arguments come in a different order from the fields: the row id comes before the
        ''' discount and the price.
        ''' </summary>
        Public Sub New(ByVal strIDArticolo As String, ByVal strArticolo As String, ByVal intQuantita As Integer, ByVal intIDRiga As Integer, ByVal intSconto As Integer, ByVal decPrezzoOriginale As Decimal)
            idArticolo = strIDArticolo
            Articolo = strArticolo
            qta = intQuantita
            IDRiga = intIDRiga
            Me.Sconto = intSconto
            PrezzoOriginale = decPrezzoOriginale
        End Sub
    End Class

    ''' <summary>
    ''' Tells the caller whether the secondary label option was ticked. Load enables that option
    ''' only when CFGManager.AbilitaFileEtichettaOutlet is set.
    ''' </summary>
    Public Function StampaSecondaEtichetta() As Boolean
        Return optEtichettaSecondaria.Checked
    End Function

    ''' <summary>
    ''' Returns Nothing until OK builds the list, and Nothing again after Cancel, so callers should
    ''' check DialogResult before using it.
    ''' </summary>
    Public Function ListaEtichette() As List(Of EtichettaInStampa)
        Return lstElementi
    End Function

    ''' <summary>
    ''' Writes one TrackPrint row per label in lstElementi, so a later Load of the same document
    ''' subtracts these quantities through the Stampata sum. It needs a list built by OK. After
    ''' Cancel, lstElementi is Nothing and the For Each throws.
    ''' </summary>
    Public Sub SalvaElenco(ByVal intIDInsieme As Long, ByVal strNote As String)
        ' The time is taken once, so every row in this batch shares the same DataIns.
        Dim dtmData As DateTime = Now

        Dim cmdPrint As System.Data.Common.DbCommand = MyCastDB.NuovoCommand
        cmdPrint.CommandText = " INSERT INTO [dbo].[TrackPrint] " & _
                                " ([Origine],[IDRiga],[Qta],[Insieme],[Note],[DataIns],[UserIns],Sconto,PrezzoScontato) " & _
                                " VALUES " & _
                                " (@Tipologia,@IDRiga,@Qta,@Insieme,@Note,@DataIns,@UserIns,@Sconto,@PrezzoScontato)"
        cmdPrint.Parameters.Add(MyCastDB.NuovoParametro("@Tipologia", MyCastDB.tipiDati.Testo, 10))
        cmdPrint.Parameters.Add(MyCastDB.NuovoParametro("@IDRiga", MyCastDB.tipiDati.Intero, 50))
        cmdPrint.Parameters.Add(MyCastDB.NuovoParametro("@Qta", MyCastDB.tipiDati.Intero, 50))
        cmdPrint.Parameters.Add(MyCastDB.NuovoParametro("@Insieme", MyCastDB.tipiDati.Intero, 50))
        cmdPrint.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 50))
        cmdPrint.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
        cmdPrint.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
        cmdPrint.Parameters.Add(MyCastDB.NuovoParametro("@Sconto", MyCastDB.tipiDati.Intero, 50))
        cmdPrint.Parameters.Add(MyCastDB.NuovoParametro("@PrezzoScontato", MyCastDB.tipiDati.Decimale, 50))

        ' The command is prepared once on the open connection and then run for each label with
        ' only the parameter values changed.
        Using cTmp As System.Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
            cmdPrint.Connection = cTmp
            cmdPrint.Prepare()
            For Each itmEtichetta As dlgStampaEtichette.EtichettaInStampa In lstElementi
                ' Origine comes from the document type. It must match the N'PL' or N'ORD' filter
                ' in the constructor's query, or these prints are never counted as Stampata.
                cmdPrint.Parameters("@Tipologia").Value = TipoDocumento2String(myTipologia)
                cmdPrint.Parameters("@IDRiga").Value = itmEtichetta.IDRiga
                cmdPrint.Parameters("@Qta").Value = itmEtichetta.qta
                cmdPrint.Parameters("@Insieme").Value = intIDInsieme
                cmdPrint.Parameters("@Note").Value = strNote
                cmdPrint.Parameters("@DataIns").Value = dtmData
                cmdPrint.Parameters("@UserIns").Value = fendalia.common.CurrentUser.GetInstance.Nome
                ' A zero discount is stored as NULL. OK_Button_Click always passes 0, so labels
                ' built there always store NULL here.
                If itmEtichetta.Sconto = 0 Then
                    cmdPrint.Parameters("@Sconto").Value = DBNull.Value
                Else
                    cmdPrint.Parameters("@Sconto").Value = itmEtichetta.Sconto
                End If
                ' A zero price is stored as NULL. The item's PrezzoOriginale, taken from the
                ' grid's new-price column, goes into the PrezzoScontato column.
                If itmEtichetta.PrezzoOriginale = 0 Then
                    cmdPrint.Parameters("@PrezzoScontato").Value = DBNull.Value
                Else
                    cmdPrint.Parameters("@PrezzoScontato").Value = itmEtichetta.PrezzoOriginale
                End If

                cmdPrint.ExecuteNonQuery()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Maps the enum to the text code used as TrackPrint.Origine and passed to the price manager. A
    ''' value outside the two cases falls out of the Select, and the function returns Nothing.
    ''' </summary>
    Private Function TipoDocumento2String(ByVal appTip As TipoDocumento) As String
        Select Case appTip
            Case TipoDocumento.PL : Return "PL"
            Case TipoDocumento.ORD : Return "ORD"
        End Select
    End Function

    ''' <summary>
    ''' Document kind. It chooses both the source tables of the query and the Origine code written
    ''' to TrackPrint.
    ''' </summary>
    Public Enum TipoDocumento
        PL = 0
        ORD = 1
    End Enum

    ''' <summary>
    ''' Builds the SELECT for the given document ids and only stores it in the adapter's command.
    ''' The query runs later, in the Load handler. Any failure is rethrown wrapped, with the
    ''' original as the inner exception.
    ''' </summary>
    Public Sub New(ByVal tipDoc As TipoDocumento, ByVal lstIDDoc As List(Of Integer), ByVal blnStampa As Boolean)
        Me.InitializeComponent()
        blnStampaEtichette = blnStampa
        Try
            myTipologia = tipDoc
            blnChiudiEditing = True
            If lstIDDoc.Count > 0 Then
                ' dati di ingresso
                Select Case tipDoc
                    ' In both branches, the modifiche subquery keeps the ModificaPrezzi row with
                    ' the highest ID per article, so each article joins at most one discount and
                    ' price. Summing TrackPrint.Qta per line gives Stampata, the quantity already
                    ' printed, and lines never printed sum to 0.
                    Case TipoDocumento.PL
                        strSql = " SELECT" & _
                        " PLD.Numeroddt as NumDoc, PLD.Dataddt as DataDoc, PLD.IDPLT as IDT, PLD.IdPLD as IDRiga," & _
                        " Articolo.IDArticolo, Articolo.Articolo, Articolo.Prezzo, COALESCE(tblTaglia.Descrizione,Articolo.Taglia) AS Taglia, COALESCE(tblColore.descrizione, Articolo.Colore) AS Colore, Articolo.Descrizione, PLD.Quantita," & _
                        " SUM(coalesce(TrackPrint.Qta,0)) AS Stampata," & _
                        " coalesce(modifiche.Sconto,0) as Sconto," & _
                        " coalesce(modifiche.PrezzoOriginale,0) as PrezzoScontato  " & _
                        ", COALESCE(tblColore.Sequenza, 0) AS seqCl, COALESCE(tblTaglia.Sequenza, 0) AS seqTg " & _
                        " FROM Articolo LEFT JOIN " & _
                            " (" & _
                            "select IDArticolo, PrezzoOriginale, Sconto from [ModificaPrezzi] " & _
                            "inner join " & _
                            "(SELECT Max([ID]) as myID FROM [dbo].[ModificaPrezzi] group by IDArticolo) as mYID " & _
                            "on myid.myID=ModificaPrezzi.id" & _
                            ")" & _
                            " as modifiche ON Modifiche.IDArticolo=Articolo.IDArticolo INNER JOIN" & _
                        " PLD ON Articolo.IDArticolo = PLD.IDArticolo INNER JOIN " & _
                        " PLT ON PLD.IDPLT = PLT.IDPLT LEFT JOIN " & _
                        " TrackPrint ON PLD.IDPLD = TrackPrint.IDRiga AND TrackPrint.Origine = N'PL' LEFT OUTER JOIN " & _
                        " tblTaglia ON Articolo.Taglia = tblTaglia.Codice LEFT OUTER JOIN " & _
                        " tblColore ON Articolo.Colore = tblColore.Codice " & _
                        " WHERE (TrackPrint.Origine = N'PL' OR TrackPrint.Origine IS NULL) " & _
                        "AND PLT.IDPLT IN ($$) " & _
                        "GROUP BY PLD.Numeroddt, PLD.Dataddt, PLD.IDPLT, PLD.IdPLD, Articolo.IDArticolo, Articolo.Articolo, Articolo.Prezzo, COALESCE(tblTaglia.Descrizione,Articolo.Taglia), COALESCE(tblColore.Descrizione, Articolo.Colore), Articolo.Descrizione, PLD.Quantita, PLD.IDPLD,coalesce(modifiche.Sconto,0), coalesce(modifiche.PrezzoOriginale,0), COALESCE(tblColore.Sequenza, 0), COALESCE(tblTaglia.Sequenza, 0) "

                        ' Sorting is either by line id or by article, then colour sequence,
                        ' colour, size sequence and size. The seqCl and seqTg columns exist only
                        ' to drive this order.
                        If CFGManager.StampaBarcodeOrdinamentoPerRiga Then
                            strSql &= " ORDER BY PLD.IdPLD"
                        Else
                            strSql &= " ORDER BY Articolo, seqCl, Colore, seqTg, Taglia"
                        End If
                    Case TipoDocumento.ORD
                        strSql = " SELECT" & _
                        " OrdineT.NumOrd as NumDoc, OrdineT.DataOrd as DataDoc , OrdineD.IdOrdineT as IDT, OrdineD.IdOrdineD as IDRiga, Articolo.IDArticolo, Articolo.Articolo, Articolo.Prezzo, COALESCE(tblTaglia.Descrizione,Articolo.Taglia) AS Taglia, COALESCE(tblColore.Descrizione, Articolo.Colore) AS Colore, Articolo.Descrizione, OrdineD.Quantita," & _
                        " coalesce(modifiche.Sconto,0) as Sconto," & _
                        " coalesce(modifiche.PrezzoOriginale,0) as PrezzoScontato  " & _
                        " , SUM(coalesce(TrackPrint.Qta,0)) AS Stampata " & _
                        " , COALESCE(tblColore.Sequenza, 0) AS seqCl, COALESCE(tblTaglia.Sequenza, 0) AS seqTg " & _
                        " FROM Articolo LEFT JOIN " & _
                            " (" & _
                            "select IDArticolo, PrezzoOriginale, Sconto from [ModificaPrezzi] " & _
                            "inner join " & _
                            "(SELECT Max([ID]) as myID FROM [dbo].[ModificaPrezzi] group by IDArticolo) as mYID " & _
                            "on myid.myID=ModificaPrezzi.id" & _
                            ")" & _
                            " as modifiche ON Modifiche.IDArticolo=Articolo.IDArticolo INNER JOIN" & _
                        " OrdineD ON Articolo.IDArticolo = OrdineD.IDArticolo INNER JOIN " & _
                        " OrdineT ON OrdineD.IDOrdineT = OrdineT.IDOrdineT LEFT JOIN " & _
                        " TrackPrint ON OrdineD.IDOrdineD = TrackPrint.IDRiga AND TrackPrint.Origine = N'ORD' LEFT OUTER JOIN " & _
                        " tblTaglia ON Articolo.Taglia = tblTaglia.Codice LEFT OUTER JOIN " & _
                        " tblColore ON Articolo.Colore = tblColore.Codice " & _
                        " WHERE ((TrackPrint.Origine = N'ORD' OR TrackPrint.Origine IS NULL)) " & _
                        "AND OrdineT.IDOrdineT IN ($$) " & _
                        "GROUP BY OrdineT.NumOrd, OrdineT.DataOrd, OrdineD.IdOrdineT, OrdineD.IdOrdineD, Articolo.IDArticolo, Articolo.Articolo, Articolo.Prezzo, COALESCE(tblTaglia.Descrizione,Articolo.Taglia), COALESCE(tblColore.descrizione, Articolo.Colore), Articolo.Descrizione, OrdineD.Quantita, OrdineD.IDOrdineD,coalesce(modifiche.Sconto,0), coalesce(modifiche.PrezzoOriginale,0) , COALESCE(tblColore.Sequenza, 0), COALESCE(tblTaglia.Sequenza, 0) "

                        If CFGManager.StampaBarcodeOrdinamentoPerRiga Then
                            strSql &= " ORDER BY OrdineD.IdOrdineD"
                        Else
                            strSql &= " ORDER BY Articolo, seqCl, Colore, seqTg, Taglia"
                        End If
                End Select
                ' Turns the ids into the IN list. For {3, 7} the loop builds " 3, 7," and the
                ' Substring drops the trailing comma, giving " 3, 7". This branch is entered only
                ' when the list is not empty, so the string always ends in a comma that can be
                ' cut.
                Dim strTmp As String = ""
                For Each intTmp As Integer In lstIDDoc
                    strTmp &= " " & intTmp.ToString & ","
                Next
                strTmp = strTmp.Substring(0, Len(strTmp) - 1)
                strSql = strSql.Replace("$$", strTmp)
                Me.DtEtichetteInStampaTableAdapter.SelectCommand(0).CommandText = strSql

            Else
                ' With no ids, the same ORD query shape is used with the fixed sort, so the grid
                ' still gets every column it binds to.
                strSql = " SELECT    " & _
                " OrdineT.NumOrd as NumDoc,  OrdineT.DataOrd as DataDoc, OrdineD.IdOrdineT as IDT, OrdineD.IdOrdineD as IDRiga, Articolo.IDArticolo, Articolo.Articolo, COALESCE(tblTaglia.Descrizione,Articolo.Taglia) AS Taglia,COALESCE(tblColore.descrizione, Articolo.Colore) AS Colore, Articolo.Descrizione, Articolo.Prezzo, OrdineD.Quantita," & _
                " SUM(coalesce(TrackPrint.Qta,0)) AS Stampata," & _
                " coalesce(modifiche.Sconto,0) as Sconto," & _
                " coalesce(modifiche.PrezzoOriginale,0) as PrezzoScontato  " & _
                ", COALESCE(tblColore.Sequenza, 0) AS seqCl, COALESCE(tblTaglia.Sequenza, 0) AS seqTg " & _
                " FROM Articolo LEFT JOIN " & _
                            " (" & _
                            "select IDArticolo, PrezzoOriginale, Sconto from [ModificaPrezzi] " & _
                            "inner join " & _
                            "(SELECT Max([ID]) as myID FROM [dbo].[ModificaPrezzi] group by IDArticolo) as mYID " & _
                            "on myid.myID=ModificaPrezzi.id" & _
                            ")" & _
                            " as modifiche ON Modifiche.IDArticolo=Articolo.IDArticolo INNER JOIN" & _
                " OrdineD ON Articolo.IDArticolo = OrdineD.IDArticolo INNER JOIN " & _
                " OrdineT ON OrdineD.IDOrdineT = OrdineT.IDOrdineT LEFT JOIN " & _
                " TrackPrint ON OrdineD.IDordineD = TrackPrint.IDRiga  LEFT OUTER JOIN " & _
                " tblTaglia ON Articolo.Taglia = tblTaglia.Codice LEFT OUTER JOIN " & _
                " tblColore ON Articolo.Colore = tblColore.Codice " & _
                " WHERE ((TrackPrint.Origine = N'ORD' OR TrackPrint.Origine IS NULL)) " & _
                "AND OrdineT.IDOrdineT IN ($$) " & _
                "GROUP BY OrdineT.NumOrd, OrdineT.DataOrd, OrdineD.IdOrdineT, OrdineD.IdOrdineD, Articolo.IDArticolo, Articolo.Articolo, Articolo.Prezzo, COALESCE(tblTaglia.Descrizione,Articolo.Taglia), COALESCE(tblColore.Descrizione, Articolo.Colore), Articolo.Descrizione, OrdineD.Quantita, OrdineD.IDOrdineD,coalesce(modifiche.Sconto,0), coalesce(modifiche.PrezzoOriginale,0) , COALESCE(tblColore.Sequenza, 0), COALESCE(tblTaglia.Sequenza, 0) " & _
                " ORDER BY Articolo, seqCl, Colore, seqTg, Taglia"
                ' The placeholder is filled with -1 instead of an id list, so the IN clause stays
                ' valid SQL.
                strSql = strSql.Replace("$$", "-1")
                Me.DtEtichetteInStampaTableAdapter.SelectCommand(0).CommandText = strSql

            End If
            ' The two price columns show only when CFGManager.ImportPLComeOutlet is set. The
            ' values are still loaded and still saved on OK.
            If Not CFGManager.ImportPLComeOutlet Then
                Me.grdEtichette.RootTable.Columns("PrezzoOriginale").Visible = False
                Me.grdEtichette.RootTable.Columns("PrezzoOriginale_Nuovo").Visible = False
            End If

        Catch ex As Exception
            Throw New Exception("Errore nella generazione della schermarta di stampa etichette", ex)
        Finally
            blnChiudiEditing = False

        End Try

    End Sub

    ''' <summary>
    ''' Sets the grid sort keys to the same article, colour-sequence, colour, size-sequence, size
    ''' order as the SQL ORDER BY. OK calls it when per-row ordering is off, before walking the
    ''' rows.
    ''' </summary>
    Private Sub impostaOrdinamentoRighe(ByVal view As Janus.Windows.GridEX.GridEX)
        view.RootTable.SortKeys.Clear()
        Dim myCol As Janus.Windows.GridEX.GridEXColumn = view.RootTable.Columns("Articolo")
        Dim mySKOrd As Janus.Windows.GridEX.GridEXSortKey = New Janus.Windows.GridEX.GridEXSortKey(myCol, Janus.Windows.GridEX.SortOrder.Ascending)
        view.RootTable.SortKeys.Add(mySKOrd)
        myCol = view.RootTable.Columns("seqCl")
        mySKOrd = New Janus.Windows.GridEX.GridEXSortKey(myCol, Janus.Windows.GridEX.SortOrder.Ascending)
        view.RootTable.SortKeys.Add(mySKOrd)
        myCol = view.RootTable.Columns("Colore")
        mySKOrd = New Janus.Windows.GridEX.GridEXSortKey(myCol, Janus.Windows.GridEX.SortOrder.Ascending)
        view.RootTable.SortKeys.Add(mySKOrd)
        myCol = view.RootTable.Columns("seqTg")
        mySKOrd = New Janus.Windows.GridEX.GridEXSortKey(myCol, Janus.Windows.GridEX.SortOrder.Ascending)
        view.RootTable.SortKeys.Add(mySKOrd)
        myCol = view.RootTable.Columns("Taglia")
        mySKOrd = New Janus.Windows.GridEX.GridEXSortKey(myCol, Janus.Windows.GridEX.SortOrder.Ascending)
        view.RootTable.SortKeys.Add(mySKOrd)
    End Sub

    ''' <summary>
    ''' Replaces the grid's sort keys with the given ones. An empty collection leaves the current
    ''' keys as they are.
    ''' </summary>
    Private Sub ripristinaOrdinamentoRighe(ByVal view As Janus.Windows.GridEX.GridEX, ByVal sortkeys As Janus.Windows.GridEX.GridEXSortKeyCollection)
        If sortkeys.Count > 0 Then
            view.RootTable.SortKeys.Clear()
            For Each mySort As Janus.Windows.GridEX.GridEXSortKey In sortkeys
                view.RootTable.SortKeys.Add(mySort)
            Next
        End If
    End Sub

    ''' <summary>
    ''' DialogResult is set first and reset to None on any row error, so the dialog closes only
    ''' after every row has gone through.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Dim myPr As Manager.ModificaPrezziManager = New Manager.ModificaPrezziManager
        ' The list is recreated on each click, so a retry after an error does not duplicate
        ' labels. Price changes already recorded for earlier rows are recorded again on the retry.
        lstElementi = New List(Of EtichettaInStampa)
            If CFGManager.StampaBarcodeOrdinamentoPerRiga Then
            Else
                impostaOrdinamentoRighe(grdEtichette)
            End If
            For Each myRow As Janus.Windows.GridEX.GridEXRow In grdEtichette.GetDataRows
                Try
                    If myRow.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
                        ' And evaluates both sides. A QtaDaStampare that fails CInt throws even
                        ' when not printing, and the Catch then stops at this row.
                        If CInt(myRow.Cells("QtaDaStampare").Value) > 0 And blnStampaEtichette Then
                            ' The discount is always passed as 0. The price is the edited
                            ' new-price cell, which SalvaElenco later stores as PrezzoScontato.
                            lstElementi.Add(New EtichettaInStampa(myRow.Cells("IDArticolo").Value, myRow.Cells("Articolo").Value, myRow.Cells("QtaDaStampare").Value, myRow.Cells("IDRiga").Value, 0, CDec(myRow.Cells("PrezzoOriginale_Nuovo").Value)))
                        End If
                    End If
                    ' The price is recorded for every data row, checked or not. An exception
                    ' stops at that row: the error is shown and the dialog stays open.
                    myPr.AggiungiModificaPrezzo(myRow.Cells("IDArticolo").Value, CDec(myRow.Cells("PrezzoOriginale_Nuovo").Value), TipoDocumento2String(myTipologia), myRow.Cells("IDT").Value, myRow.Cells("IDRiga").Value)

                Catch ex As Exception
                    ' The message names the article of the failing row, and the rows after it are
                    ' not processed.
                    frmMsgBox.MostraMessaggio("Errore nella riga dell'articolo " & CStr(myRow.Cells("Articolo").Value) & ": " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End Try
            Next
            Me.Close()


    End Sub

    ''' <summary>
    ''' Clearing the list makes ListaEtichette return Nothing, so nothing from an earlier OK attempt
    ''' can be printed or saved.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' svuotare l'elenco
        lstElementi = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' The query text built by the constructor, which the Load handler's Fill runs through the
    ''' adapter.
    ''' </summary>
    Private strSql As String
    Private blnChiudiEditing As Boolean
    ''' <summary>
    ''' Document kind from the constructor. It sets the Origine code for TrackPrint and for price
    ''' changes.
    ''' </summary>
    Private myTipologia As TipoDocumento
    Private lstElementi As List(Of EtichettaInStampa)
    ''' <summary>
    ''' While True, AggiornaPrezzoOriginaleperCodice ignores cell updates. It is set during Load's
    ''' fill loop and during the copying loop, so those code-driven edits do not start another copy.
    ''' </summary>
    Private blnAggiornamentoInCorso As Boolean
    ''' <summary>
    ''' False means the dialog only edits prices: the quantity column is hidden, every row's
    ''' quantity is forced to 0, and OK adds no labels.
    ''' </summary>
    Private blnStampaEtichette As Boolean

    Private Sub dlgStampaEtichette_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Runs the SQL built in the constructor, so the constructor must finish before the form
        ' loads.
        Me.DtEtichetteInStampaTableAdapter.Fill(Me.DsEtichetteDiStampa.dtEtichetteInStampa)
        Dim myPr As Manager.ModificaPrezziManager = New Manager.ModificaPrezziManager
        Dim blnAppNewPriceIsValid As Boolean
        If Not Me.blnStampaEtichette Then
            Me.grdEtichette.RootTable.Columns("QtaDaStampare").Visible = False
        End If

        ' Raised so that any CellUpdated caused by the writes below does not start copying prices.
        blnAggiornamentoInCorso = True
        For Each myRow As Janus.Windows.GridEX.GridEXRow In grdEtichette.GetDataRows
            Dim intDaStamapareSu As Integer = 0
            myRow.BeginEdit()
            Try
                ' Labels still due = ordered minus printed. For example, Quantita 10 with Stampata
                ' 4 gives 6. If the subtraction throws, the whole Quantita is used.
                intDaStamapareSu = CInt(myRow.Cells("Quantita").Value) - CInt(myRow.Cells("Stampata").Value)
            Catch ex1 As Exception
                intDaStamapareSu = CInt(myRow.Cells("Quantita").Value)
            End Try
            ' A line printed more than ordered, such as 3 - 5 = -2, is shown as 0. When not
            ' printing labels, every row gets 0.
            If intDaStamapareSu < 0 Or Not Me.blnStampaEtichette Then
                intDaStamapareSu = 0
            End If
            myRow.Cells("QtaDaStampare").Value = intDaStamapareSu

            ' The starting price is the article's last recorded price from the manager. When the
            ' flag read after the call is False, the list price Prezzo from the query is used
            ' instead.
            myRow.Cells("PrezzoOriginale_Nuovo").Value = myPr.GetUltimoPrezzo(myRow.Cells("IDArticolo").Value, blnAppNewPriceIsValid)
            If Not blnAppNewPriceIsValid Then
                myRow.Cells("PrezzoOriginale_Nuovo").Value = myRow.Cells("Prezzo").Value
            End If
            myRow.EndEdit()
        Next
        Me.optEtichettaSecondaria.Enabled = CFGManager.AbilitaFileEtichettaOutlet
        blnAggiornamentoInCorso = False
    End Sub

    ''' <summary>
    ''' Each committed cell edit is passed on. Only edits to the new-price column have any effect.
    ''' </summary>
    Private Sub grdEtichette_CellUpdated(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdEtichette.CellUpdated
        AggiornaPrezzoOriginaleperCodice(e.Column)
    End Sub
    ''' <summary>
    ''' Copies the price just entered on the current row to every data row with the same Articolo.
    ''' For example, setting 19.90 on one row of an article sets 19.90 on all its colours and sizes.
    ''' The guard flag is raised during the loop so the copy's own edits do not trigger it again.
    ''' </summary>
    Private Sub AggiornaPrezzoOriginaleperCodice(ByRef colonna As Janus.Windows.GridEX.GridEXColumn)
        If Not blnAggiornamentoInCorso Then
            If colonna.Key.ToUpper = "PREZZOORIGINALE_NUOVO" Then
                Dim dec As Decimal
                blnAggiornamentoInCorso = True
                ' GetRow() is the current row, the one just edited. Both the price and the article
                ' code come from it before the loop changes other rows.
                dec = CDec(grdEtichette.GetRow().Cells(colonna.Index).Value)
                Dim codice As String = CStr(grdEtichette.GetRow().Cells("Articolo").Value)
                For Each myRow As Janus.Windows.GridEX.GridEXRow In grdEtichette.GetDataRows
                    If CStr(myRow.Cells("Articolo").Value) = codice Then
                        myRow.BeginEdit()
                        myRow.Cells("PrezzoOriginale_Nuovo").Value = dec
                        myRow.EndEdit()
                    End If
                Next
                blnAggiornamentoInCorso = False
            End If
        End If
    End Sub
End Class
