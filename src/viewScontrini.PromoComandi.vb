Imports System.ServiceModel
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports System.Transactions
Imports Janus.Windows.GridEX

Partial Public Class viewScontrini
    Inherits viewBase

#Region "Variabili comuni"
#End Region

#Region "GESTIONE PROMO"


    ''' <summary>
    ''' Groups unapplied promo lines so that each group's total quantity is a multiple of
    ''' qtaVenPromo, then applies the discount to the group. Example: qtaVenPromo 3, an earlier line
    ''' of 1 and this line of 2 give 3, so both lines are discounted together.
    ''' </summary>
    Private Sub applicaPromoArticoli()
        ' The current grid row is saved here and restored after the pass, because the scan and
        ' edits below work row by row.
        Dim idx As Integer = gridArticoli.Row
        '--
        Dim idPromo As Long = 0
        '--
        Dim idPromoCounter As Long = 0
        '--
        Dim qtaPromoNext As Integer = 0
        ' qtaVenPromo is the number of units a promo group must reach. qtaIn holds this line's
        ' absolute quantity. qtaInCounter is the running group total, and it starts from this
        ' line's own units.
        Dim qtaMax As Integer = 0
        Dim qtaVenPromo As Integer = 0
        Dim qtaIn As Integer = 0
        Dim qtaInCounter As Integer = 0
        ' qtaIn2 holds the absolute quantity of the earlier line being tested as a group member.
        Dim qtaIn2 As Integer = 0
        ' Only earlier lines with the same TipoAzione as this line join its group, so sale lines
        ' and return lines are never counted together.
        Dim tipoAzioneRiga As String = ""
        ' rows2apply collects the earlier lines that join this line's group. It is cleared at the
        ' top of every outer row, so a group never carries over to the next line.
        Dim rows2apply As New List(Of GridEXRow)
        '
        Try

            ' Any exception ends the whole pass at the Catch, so the rows after the failing one
            ' are left unprocessed. A qtaVenPromo of zero fails at the Mod below.
            For Each row As GridEXRow In gridArticoli.GetRows
                '--
                rows2apply.Clear()
                '
                qtaInCounter = 0
                '--
                If Not String.IsNullOrEmpty(row.Cells("IDPromo").Value) AndAlso Long.TryParse(row.Cells("IDPromo").Value, idPromo) AndAlso Not CBool(row.Cells("promoApplicata").Value) AndAlso Not CBool(row.Cells("escludiPromo").Value) Then
                    '--
                    idPromo = CLng(row.Cells("IDPromo").Value)
                    ' qtaVenPromo is read from each line's own cells. The group version of
                    ' applicaPromo takes it from the first grouped line instead, so lines of one
                    ' promo are expected to carry the same value.
                    qtaVenPromo = CInt(row.Cells("qtaVenPromo").Value)

                    qtaMax = CInt(row.Cells("qtaScoPromo").Value)
                    ' Quantities can be negative, so matching is done on absolute values.
                    qtaIn = Math.Abs(CInt(row.Cells("Quantita").Value))
                    ' The TipoAzione of this line is kept to filter the earlier lines in the inner
                    ' scan.
                    tipoAzioneRiga = CStr(row.Cells("TipoAzione").Value)
                    '--
                    If qtaIn > 0 Then
                        '--
                        qtaInCounter = qtaIn
                        '--
                        If qtaIn Mod qtaVenPromo = 0 Then
                            ' A line that is a multiple on its own is discounted alone. Example:
                            ' Quantita 6 with qtaVenPromo 3 gives 6 Mod 3 = 0. The single-row
                            ' applicaPromo does no BeginEdit/EndEdit of its own, so the edit is
                            ' opened and committed here.
                            row.BeginEdit()
                            Me.applicaPromo(row)
                            row.EndEdit()
                        Else
                            '--

                            For Each row2 As GridEXRow In gridArticoli.GetDataRows
                                ' Only lines above this one are added to it. The scan stops as
                                ' soon as the running total reaches qtaVenPromo. If this line
                                ' alone already holds qtaVenPromo or more without being a
                                ' multiple, nothing is added and no group is applied.
                                If Not row2.Position < row.Position OrElse qtaInCounter >= qtaVenPromo Then
                                    Exit For
                                End If
                                '--
                                If Not (String.IsNullOrEmpty(row2.Cells("IDPromo").Value) OrElse Not Long.TryParse(row2.Cells("IDPromo").Value, idPromoCounter) OrElse CBool(row2.Cells("promoApplicata").Value) OrElse CBool(row2.Cells("escludiPromo").Value) OrElse (tipoAzioneRiga <> CStr(row2.Cells("TipoAzione").Value))) Then
                                    ' idPromoCounter was already filled by TryParse in the
                                    ' condition above; here it is set again from the same cell.
                                    idPromoCounter = CLng(row2.Cells("IDPromo").Value)
                                    qtaIn2 = Math.Abs(CInt(row2.Cells("Quantita").Value))
                                    ' A line of another promo, or with quantity 0, is passed over
                                    ' without ending the scan. Only a matching line adds to the
                                    ' running total.
                                    If idPromoCounter = idPromo AndAlso qtaIn2 > 0 Then
                                        qtaInCounter += qtaIn2
                                        rows2apply.Add(row2)
                                        '--
                                        If qtaInCounter Mod qtaVenPromo = 0 Then
                                            ' If the total jumps past a multiple, for example from
                                            ' 2 to 4 with qtaVenPromo 3, the check on the next
                                            ' earlier line ends the scan. 4 Mod 3 is not 0, so the
                                            ' test below applies nothing.
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next

                            ' This line is appended last, so once the list is reversed it is
                            ' discounted first.
                            If qtaInCounter Mod qtaVenPromo = 0 Then
                                ' With the example above, the list becomes [earlier 1, earlier 2,
                                ' this line]. The group method reverses it to [this line, earlier
                                ' 2, earlier 1] before handing out the discount.
                                rows2apply.Add(row)
                                ' The group method marks each processed line promoApplicata. Later
                                ' rows of this outer loop therefore skip lines already used by
                                ' this group.
                                Me.applicaPromo(rows2apply)
                            End If

                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox("err applicaPromo:" + ex.Message)
        End Try

        ' This runs after the Try, so the user's current row is put back even when the pass ended
        ' in the Catch.
        gridArticoli.Row = idx
    End Sub

    ''' <summary>
    ''' Reverses every line with a numeric IDPromo that is not excluded. Each call also resets the
    ''' lines grouped with it.
    ''' </summary>
    Private Sub stornaPromoArticoli(ByVal resettaValori As Boolean, ByVal escludiRigaPromo As Nullable(Of Boolean))
        '
        Dim idx As Integer = gridArticoli.Row
        '--
        Dim idPromo As Long = 0
        '--
        Try

            ' GetDataRows gives the data records to reverse. stornoPromoArticolo moves the grid's
            ' current row while it searches, and the restore at the end undoes that.
            For Each row As GridEXRow In gridArticoli.GetDataRows()
                '--
                idPromo = 0
                ' promoApplicata is not tested here. With resettaValori True, a promo line that
                ' was never applied is also rebuilt at list price.
                If Long.TryParse(row.Cells("IDPromo").Value, idPromo) AndAlso Not (CBool(row.Cells("escludiPromo").Value)) Then
                    ' When resettaValori is True, stornoPromoArticolo ignores escludiRigaPromo and
                    ' sets escludiPromo False. cmdStornaPromo calls this with True and Nothing.
                    Me.stornoPromoArticolo(row, resettaValori, escludiRigaPromo)
                End If
            Next
        Catch ex As Exception
            MsgBox("err stornaPromo:" + ex.Message)
        End Try


        gridArticoli.Row = idx
    End Sub

    ''' <summary>
    ''' Discounts one line whose quantity is a whole group on its own. It is reached from
    ''' applicaPromoArticoli only when Quantita Mod qtaVenPromo is 0, and that caller opens and
    ''' closes the row edit.
    ''' </summary>
    Private Sub applicaPromo(ByVal row As Janus.Windows.GridEX.GridEXRow)
        '--
        Try
            '--
            Dim idPromo As Long = CLng(row.Cells("IDPromo").Value)
            '--
            Dim qtaVenPromo As Integer = CInt(row.Cells("qtaVenPromo").Value)

            ' qtaScoPromo units are discounted for every qtaVenPromo units sold. qtaScoTot below
            ' scales this by integer division. Example: qtaScoPromo 1, Quantita 6, qtaVenPromo 3
            ' gives 1 * 6 \ 3 = 2.
            Dim qtaScoPromo As Integer = CInt(row.Cells("qtaScoPromo").Value)
            Dim qtaIn As Integer = Math.Abs(CInt(row.Cells("Quantita").Value))
            '--
            Dim qtaScoTot As Integer = (qtaScoPromo * qtaIn) \ qtaVenPromo
            Dim qtaInRow As Integer = qtaIn
            '--
            Dim prezzo, prezzoPromo, deduzione As Decimal
            prezzo = 0
            prezzoPromo = 0
            deduzione = 0
            Dim tipoAzioneRiga As String = Nothing
            Dim vr As ValoriRiga = Nothing
            '--
            If qtaInRow <= qtaVenPromo Or qtaInRow Mod qtaVenPromo = 0 Then

                ' The If above admits lines of at most qtaVenPromo units or an exact multiple.
                ' escludiPromo is checked again here, so an excluded line passed in is left
                ' untouched and stays unapplied.
                If CBool(row.Cells("escludiPromo").Value) = False Then
                    '--
                    If qtaScoTot > 0 Then
                        '
                        If CDec(row.Cells("prezzoPromo").Value) > 0 Then
                            '
                            prezzo = CDec(row.Cells("PrezzoArticolo").Value)
                            ' Example: prezzo 10, prezzoPromo 4, qtaScoTot 2, qtaInRow 6 gives (8
                            ' + 40) / 6 = 8. That is a deduction of 2 on each unit.
                            prezzoPromo = ((CDec(row.Cells("prezzoPromo").Value) * qtaScoTot) + ((qtaInRow - qtaScoTot) * prezzo)) / qtaInRow 'prezzo medio = ((ScontoPromo * QtaSconto) + (Prezzo * Quantita)) / Quantita
                            '
                            deduzione = prezzo - prezzoPromo
                            ' The TipoAzione read here is written back unchanged below, and it
                            ' also picks the sale type given to ValoriRiga.
                            tipoAzioneRiga = CStr(row.Cells("TipoAzione").Value)
                            ' On a RES line the deduction is negated to match the sign of a
                            ' return.
                            If tipoAzioneRiga = ScontrinoManager.TipoVendita.RES.ToString Then
                                deduzione = -1 * deduzione
                            End If
                            ' All the amounts written to the row below are read back from vr.
                            ' ValoriRiga gets the list price, the quantity, 0 and the per-unit
                            ' deduction.
                            vr = New ValoriRiga(prezzo, CDec(qtaInRow), 0, deduzione, ScontrinoManager.String2TipoVendita(tipoAzioneRiga))
                        Else
                            '
                            prezzoPromo = CDec(row.Cells("prezzoPromo").Value)
                            prezzo = CDec(row.Cells("PrezzoArticolo").Value)
                            deduzione = 0
                            tipoAzioneRiga = CStr(row.Cells("TipoAzione").Value)
                            ' On this branch deduzione is 0, so negating it for RES still gives 0.
                            ' Return lines here also get no deduction.
                            If tipoAzioneRiga = ScontrinoManager.TipoVendita.RES.ToString Then
                                deduzione = -1 * deduzione
                            End If
                            ' When prezzoPromo is not positive, its absolute value is passed as
                            ' the third ValoriRiga argument and no deduction is made.
                            vr = New ValoriRiga(prezzo, CDec(qtaInRow), Math.Abs(prezzoPromo), deduzione, ScontrinoManager.String2TipoVendita(tipoAzioneRiga))
                            '
                        End If
                        '
                        row.Cells("Prezzo").Value = Math.Abs(vr.PrezzoScontato)
                        ' Only Prezzo is stored as an absolute value. Quantita, Sconto, Importo,
                        ' Aprossimazione and Deduzione are copied from vr as they come, so any
                        ' sign vr gives a return line stays in them.
                        row.Cells("Quantita").Value = vr.Quantita
                        row.Cells("Sconto").Value = vr.Sconto
                        row.Cells("Importo").Value = vr.ImportoFinale
                        row.Cells("Aprossimazione").Value = vr.Approssimazione
                        row.Cells("Deduzione").Value = vr.DeduzioneImporto
                        row.Cells("TipoAzione").Value = tipoAzioneRiga
                        ' FasciaPrezzo holds the promo id and PrezzoFascia holds the promo price.
                        ' Reversal puts these back to 0 and PrezzoArticolo.
                        row.Cells("FasciaPrezzo").Value = idPromo
                        ' On the positive branch PrezzoFascia receives the averaged unit price, 8
                        ' in the example above, not the raw prezzoPromo. On the other branch it
                        ' receives the raw cell value.
                        row.Cells("PrezzoFascia").Value = prezzoPromo
                        '
                        qtaScoTot -= Math.Abs(qtaInRow)
                        '
                    End If
                    ' The line is marked applied even when no units were discounted. This keeps
                    ' applicaPromoArticoli from picking it up again.
                    row.Cells("promoApplicata").Value = True
                    row.Cells("escludiPromo").Value = False
                    '
                End If
            End If
        Catch ex As Exception
            MsgBox("err applicaPromo:" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Spreads one promo over a group of lines. idPromo, qtaVenPromo and qtaScoPromo are read from
    ''' the first line in the list, before it is reversed.
    ''' </summary>
    Private Sub applicaPromo(ByVal lstRow As List(Of Janus.Windows.GridEX.GridEXRow))
        '
        If Not (lstRow Is Nothing OrElse lstRow.Count <= 0) Then
            '--
            Try
                '--
                Dim idPromo As Long = CLng(lstRow.Item(0).Cells("IDPromo").Value)
                '--
                Dim qtaVenPromo As Integer = CInt(lstRow.Item(0).Cells("qtaVenPromo").Value)

                ' Unlike the single-row method, the discounted units are not scaled by the group
                ' size. One group gets exactly qtaScoPromo discounted units spread over its lines.
                Dim qtaScoPromo As Integer = CInt(lstRow.Item(0).Cells("qtaScoPromo").Value)
                ' qtaCounter counts the discounted units still to hand out. A line longer than the
                ' counter gets a price averaged over its units, and the counter can go below zero.
                ' Example: qtaScoPromo 1 and a first line of 2 leave -1.
                Dim qtaCounter As Integer = qtaScoPromo
                ' qtaIn is the absolute quantity of the line being processed. It is reset for each
                ' line.
                Dim qtaIn As Integer = 0
                ' qtaInCounter adds up the units of processed lines. Once it reaches qtaVenPromo,
                ' the remaining lines in the list are skipped and keep promoApplicata False.
                Dim qtaInCounter As Integer = 0
                '--
                Dim prezzo, prezzoPromo, deduzione As Decimal
                prezzo = 0
                prezzoPromo = 0
                deduzione = 0
                Dim tipoAzioneRiga As String = Nothing
                Dim vr As ValoriRiga = Nothing
                '
                lstRow.Reverse() 'invertiamo l'ordine delle righe per scaricare gli sconti promo dal basso verso l'alto
                For Each row As GridEXRow In lstRow
                    '
                    If qtaInCounter < qtaVenPromo Then
                        '--
                        If CBool(row.Cells("escludiPromo").Value) = False Then
                            ' Excluded lines are skipped whole: they are not edited, not marked
                            ' and not counted in qtaInCounter.
                            qtaIn = Math.Abs(CInt(row.Cells("Quantita").Value))
                            '
                            row.BeginEdit()
                            '--
                            If qtaCounter > 0 Then
                                '
                                If CDec(row.Cells("prezzoPromo").Value) > 0 Then
                                    '
                                    prezzo = CDec(row.Cells("PrezzoArticolo").Value)
                                    ' Math.Min caps the discounted units at the line's own
                                    ' quantity. Example: prezzo 10, prezzoPromo 4, qtaCounter 1,
                                    ' qtaIn 2 gives (4 * 1 + 1 * 10) / 2 = 7, so the deduction is
                                    ' 3 per unit.
                                    prezzoPromo = ((CDec(row.Cells("prezzoPromo").Value) * Math.Min(qtaCounter, qtaIn)) + ((qtaIn - Math.Min(qtaCounter, qtaIn)) * prezzo)) / qtaIn
                                    deduzione = prezzo - prezzoPromo
                                    tipoAzioneRiga = CStr(row.Cells("TipoAzione").Value)
                                    '--
                                    If tipoAzioneRiga = ScontrinoManager.TipoVendita.RES.ToString Then
                                        deduzione = -1 * deduzione
                                    End If
                                    ' As in the single-row method, ValoriRiga gets the list price,
                                    ' this line's quantity, 0 and the averaged deduction. The
                                    ' row's amounts are then taken from vr.
                                    vr = New ValoriRiga(prezzo, CDec(qtaIn), 0, deduzione, ScontrinoManager.String2TipoVendita(tipoAzioneRiga))
                                    '
                                Else
                                    '
                                    prezzoPromo = CDec(row.Cells("prezzoPromo").Value)
                                    prezzo = CDec(row.Cells("PrezzoArticolo").Value)
                                    deduzione = 0
                                    tipoAzioneRiga = CStr(row.Cells("TipoAzione").Value)
                                    '--
                                    If tipoAzioneRiga = ScontrinoManager.TipoVendita.RES.ToString Then
                                        deduzione = -1 * deduzione
                                    End If
                                    ' When prezzoPromo is not positive, its absolute value goes in
                                    ' the third argument with no deduction, the same as in the
                                    ' single-row method.
                                    vr = New ValoriRiga(prezzo, CDec(qtaIn), Math.Abs(prezzoPromo), deduzione, ScontrinoManager.String2TipoVendita(tipoAzioneRiga))
                                    '
                                End If
                                '
                                row.Cells("Prezzo").Value = Math.Abs(vr.PrezzoScontato)
                                row.Cells("Quantita").Value = vr.Quantita
                                row.Cells("Sconto").Value = vr.Sconto
                                row.Cells("Importo").Value = vr.ImportoFinale
                                row.Cells("Aprossimazione").Value = vr.Approssimazione
                                row.Cells("Deduzione").Value = vr.DeduzioneImporto
                                row.Cells("TipoAzione").Value = tipoAzioneRiga
                                ' Every line of the group records the idPromo read from the first
                                ' list entry, not its own IDPromo cell. The scan only groups lines
                                ' with equal ids, so these match.
                                row.Cells("FasciaPrezzo").Value = idPromo
                                row.Cells("PrezzoFascia").Value = prezzoPromo
                                '
                                qtaCounter -= qtaIn
                            End If
                            ' Every line processed is marked applied, even when no discount was
                            ' left for it, so it is not grouped again.
                            row.Cells("promoApplicata").Value = True
                            row.Cells("escludiPromo").Value = False
                            ' EndEdit commits this line's changes before the next line in the list
                            ' is edited.
                            row.EndEdit()
                            '
                            qtaInCounter += qtaIn
                        End If
                    End If
                Next
            Catch ex As Exception
                MsgBox("err applicaPromo:" + ex.Message)
            End Try
        End If
        '
    End Sub

    ''' <summary>
    ''' Puts a promo line back to list price and then clears the other lines of its group.
    ''' resettaValori chooses between resetting the values and only setting escludiPromo.
    ''' escludiRigaPromo is applied only when it has a value.
    ''' </summary>
    Private Sub stornoPromoArticolo(ByVal row As Janus.Windows.GridEX.GridEXRow, ByVal resettaValori As Boolean, Optional ByVal escludiRigaPromo As Nullable(Of Boolean) = Nothing)
        ' A Nothing row does nothing, and the grid's current row is not moved.
        If Not row Is Nothing Then
            Dim idPromo As Long
            '--
            Try
                '--
                idPromo = CLng(row.Cells("IDPromo").Value)
                '--
                Dim qtaVenPromo As Integer = CInt(row.Cells("qtaVenPromo").Value)
                ' qtaOut counts the units released from the group, starting with this line. qta
                ' keeps its sign here, and the searches compare absolute values against
                ' qtaVenPromo.
                Dim qtaOut As Integer = 0
                Dim qta As Integer = CInt(row.Cells("Quantita").Value)
                '--
                Dim prezzo, prezzoPromo, deduzione As Decimal
                prezzo = 0
                prezzoPromo = 0
                deduzione = 0
                Dim tipoAzioneRiga As String = Nothing
                Dim vr As ValoriRiga = Nothing
                '
                prezzo = CDec(row.Cells("Prezzo").Value)
                prezzoPromo = CDec(row.Cells("prezzoPromo").Value)
                ' In this method deduzione holds the list price, PrezzoArticolo, and is used to
                ' rebuild the line with no discount.
                deduzione = CDec(row.Cells("PrezzoArticolo").Value)
                tipoAzioneRiga = CStr(row.Cells("TipoAzione").Value)
                ' vr is built from the list price with no deduction, and only the resettaValori
                ' branch uses it. Example: PrezzoArticolo 10, Quantita 3 rebuilds the line at list
                ' price for 3 units.
                vr = New ValoriRiga(deduzione, CDec(qta), 0, 0, ScontrinoManager.String2TipoVendita(tipoAzioneRiga))
                '--
                row.BeginEdit()
                ' With resettaValori False, the line's amounts stay as they are. Only escludiPromo
                ' may change and promoApplicata is cleared, so the line can be discounted again on
                ' a later pass.
                If resettaValori Then
                    row.Cells("Prezzo").Value = Math.Abs(vr.PrezzoScontato)
                    row.Cells("Quantita").Value = vr.Quantita
                    row.Cells("Sconto").Value = vr.Sconto
                    row.Cells("Importo").Value = vr.ImportoFinale
                    row.Cells("Aprossimazione").Value = vr.Approssimazione
                    row.Cells("Deduzione").Value = vr.DeduzioneImporto
                    row.Cells("TipoAzione").Value = tipoAzioneRiga
                    ' FasciaPrezzo 0 and PrezzoFascia equal to the list price undo the two fields
                    ' that applicaPromo filled with the promo id and the promo price.
                    row.Cells("FasciaPrezzo").Value = 0
                    row.Cells("PrezzoFascia").Value = deduzione
                    row.Cells("escludiPromo").Value = False
                Else
                    If escludiRigaPromo.HasValue Then
                        row.Cells("escludiPromo").Value = escludiRigaPromo.Value
                    End If
                End If
                ' This line is unmarked before the searches below. The filter only matches applied
                ' lines, so this line is not counted twice.
                row.Cells("promoApplicata").Value = False
                '
                '
                row.EndEdit()
                '--
                qtaOut += qta
                '----------------------------------------------
                Dim fc As New Janus.Windows.GridEX.GridEXFilterCondition(Me.gridArticoli.RootTable.Columns("IDPromo"), Janus.Windows.GridEX.ConditionOperator.Equal, idPromo)
                ' The condition keeps lines of the same promo with non-zero quantity. Lines added
                ' below also require the same TipoAzione and promoApplicata still set, compared as
                ' the text "True".
                fc.AddCondition(New Janus.Windows.GridEX.GridEXFilterCondition(Me.gridArticoli.RootTable.Columns("Quantita"), Janus.Windows.GridEX.ConditionOperator.NotEqual, 0))
                fc.AddCondition(New Janus.Windows.GridEX.GridEXFilterCondition(Me.gridArticoli.RootTable.Columns("TipoAzione"), Janus.Windows.GridEX.ConditionOperator.Equal, tipoAzioneRiga))
                fc.AddCondition(New Janus.Windows.GridEX.GridEXFilterCondition(Me.gridArticoli.RootTable.Columns("promoApplicata"), Janus.Windows.GridEX.ConditionOperator.Equal, "True"))
                '----------------------------------------------
                While Me.gridArticoli.Find(fc, row.Position, -1) AndAlso Math.Abs(qtaOut) < Math.Abs(qtaVenPromo)
                    '--
                    qta = CInt(Me.gridArticoli.GetRow.Cells("Quantita").Value)
                    prezzo = CDec(Me.gridArticoli.GetRow.Cells("Prezzo").Value)
                    prezzoPromo = CDec(Me.gridArticoli.GetRow.Cells("prezzoPromo").Value)
                    deduzione = CDec(Me.gridArticoli.GetRow.Cells("PrezzoArticolo").Value)
                    tipoAzioneRiga = CStr(Me.gridArticoli.GetRow.Cells("TipoAzione").Value)
                    '
                    If (prezzo = prezzoPromo Or prezzoPromo < 0) AndAlso CBool(Me.gridArticoli.GetRow.Cells("promoApplicata").Value) Then
                        ' GetRow and SetValue act on the row Find just made current, so each step
                        ' of the loop edits the line that was found.
                        vr = New ValoriRiga(deduzione, CDec(qta), 0, 0, ScontrinoManager.String2TipoVendita(tipoAzioneRiga))
                        '
                        Me.gridArticoli.SetValue("Prezzo", Math.Abs(vr.PrezzoScontato))
                        Me.gridArticoli.SetValue("Quantita", vr.Quantita)
                        Me.gridArticoli.SetValue("Sconto", vr.Sconto)
                        Me.gridArticoli.SetValue("Importo", vr.ImportoFinale)
                        Me.gridArticoli.SetValue("Aprossimazione", vr.Approssimazione)
                        Me.gridArticoli.SetValue("Deduzione", vr.DeduzioneImporto)
                        Me.gridArticoli.SetValue("TipoAzione", tipoAzioneRiga)
                        Me.gridArticoli.SetValue("FasciaPrezzo", 0)
                        Me.gridArticoli.SetValue("PrezzoFascia", deduzione)
                    End If
                    '
                    Me.gridArticoli.SetValue("promoApplicata", False)
                    '
                    qtaOut += qta
                    '
                End While
                '----------------------------------------------
                While Me.gridArticoli.Find(fc, row.Position, 1) AndAlso Math.Abs(qtaOut) < Math.Abs(qtaVenPromo)
                    '--
                    qta = CInt(Me.gridArticoli.GetRow.Cells("Quantita").Value)
                    prezzo = CDec(Me.gridArticoli.GetRow.Cells("Prezzo").Value)
                    prezzoPromo = CDec(Me.gridArticoli.GetRow.Cells("prezzoPromo").Value)
                    deduzione = CDec(Me.gridArticoli.GetRow.Cells("PrezzoArticolo").Value)
                    tipoAzioneRiga = CStr(Me.gridArticoli.GetRow.Cells("TipoAzione").Value)
                    '
                    If (prezzo = prezzoPromo Or prezzoPromo < 0) AndAlso CBool(Me.gridArticoli.GetRow.Cells("promoApplicata").Value) Then
                        vr = New ValoriRiga(deduzione, CDec(qta), 0, 0, ScontrinoManager.String2TipoVendita(tipoAzioneRiga))
                        '
                        Me.gridArticoli.SetValue("Prezzo", Math.Abs(vr.PrezzoScontato))
                        Me.gridArticoli.SetValue("Quantita", vr.Quantita)
                        Me.gridArticoli.SetValue("Sconto", vr.Sconto)
                        Me.gridArticoli.SetValue("Importo", vr.ImportoFinale)
                        Me.gridArticoli.SetValue("Aprossimazione", vr.Approssimazione)
                        Me.gridArticoli.SetValue("Deduzione", vr.DeduzioneImporto)
                        Me.gridArticoli.SetValue("TipoAzione", tipoAzioneRiga)
                        Me.gridArticoli.SetValue("FasciaPrezzo", 0)
                        Me.gridArticoli.SetValue("PrezzoFascia", deduzione)
                    End If
                    '
                    Me.gridArticoli.SetValue("promoApplicata", False)
                    '
                    qtaOut += qta
                    '
                End While
                '
                gridArticoli.Row = row.Position
                '
            Catch ex As Exception
                MsgBox("err stornaPromo:" + ex.Message)
            End Try
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Commands of cmdViewMain get no action here.
    ''' </summary>
    Private Sub cmdViewMain_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewMain.CommandClick

    End Sub

    ''' <summary>
    ''' Dispatches the manager toolbar by command key. A key with no matching Case does nothing.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Salva"
                SalvaScontrino()
            Case "Esci"
                Uscita(False)
            Case "ScontoRiga"
                ApplicaScontoSuRiga()
            Case "ScontoRighe" 'sconto progressivo su tutte le righe
                ApplicaSconto(-1)
                AttivaRiga(True)
            Case "TipoAzione"
                CambiaTipoVendita()
            Case "Omaggio"
                CambiaOmaggioVendita()
            Case "CancellaRiga"
                CancellaRigaScontrino(True)
            Case "Importo"
                CambiaDatiArticolo()
            Case "SCFiscale"
                EmissioneSCFiscale()
            Case "Totali"
                VisualizzaTotali()
            Case "RipetiArticolo"
                ' The last article read is added again on a new line.
                If IDUltimoArticolo IsNot Nothing Then
                    gridArticoli.MoveToNewRecord()
                    InserisciNuovoArticolo(New ArticoliManager.Articolo(IDUltimoArticolo), Nothing)
                    AttivaRiga(True)
                End If
            Case "Giacenza"
                ' The stock form gets the current article id only when the current row is a data
                ' record. On the new-record row, or with no row, it gets Nothing.
                Dim frmG As New frmGiacenza(IDNegozio, If(gridArticoli.GetRow IsNot Nothing AndAlso gridArticoli.GetRow.RowType = RowType.Record, CStr(gridArticoli.GetValue("IDArticolo")), Nothing))
                frmG.ShowDialog(frmDorvoRio)
                AttivaRiga(True)
            Case "ImportaFile"
                ' The import starts only when the dialog is confirmed and the chosen file exists.
                If dlgApriFileBarcode.ShowDialog() = DialogResult.OK AndAlso IO.File.Exists(dlgApriFileBarcode.FileName) Then
                    CaricaArticoliDaFile(dlgApriFileBarcode.FileName)
                End If
            Case "EsportaElenco"
                If dlgSalvaFileBarcode.ShowDialog() = DialogResult.OK Then
                    Try
                        ' Any failure while exporting is both shown to the user and written to the
                        ' system log, and the view stays as it was.
                        Dim fileADDest As New Griglia2File(dlgSalvaFileBarcode.FileName)
                        fileADDest.AvviaProceduraExport(gridArticoli, Nothing)
                    Catch ex As Exception
                        frmMsgBox.MostraMessaggio("Impossibile esportare l'elenco dei Barcode.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        MyLog.SystemError("viewSC", "Impossibile esportare l'elenco dei Barcode.", ex)
                    End Try
                End If
            Case "cmdCercaPerCategoria"
                ' The grid is moved to the new-record row first, unless it is already there, so
                ' the chosen article is inserted as a new line.
                If gridArticoli.GetRow Is Nothing OrElse gridArticoli.GetRow.RowType <> RowType.NewRecord Then gridArticoli.MoveToNewRecord()
                Dim reso As ScontrinoManager.ArticoloReso = Nothing
                Dim varidArticolo As String = frmDorvoRio.ricercaArticoloPerCategoria(True, IDNegozio, "", reso)
                ' Nothing from the search means no article was found. The text "NESSUNA SELEZIONE"
                ' means the search ended without a choice, and nothing is inserted.
                If varidArticolo Is Nothing Then
                    frmMsgBox.MostraMessaggio("NESSUN ARTICOLO PRESENTE!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                ElseIf varidArticolo <> "NESSUNA SELEZIONE" Then
                    InserisciNuovoArticolo(New ArticoliManager.Articolo(varidArticolo), reso)
                    AttivaRiga(True)
                End If
            Case "cmdCambiaOperatore"
                Dim frmOp As New frmRichiediOperatore(IDNegozio, -1, False)
                ' The operator is changed on the header and on every line only when the dialog is
                ' confirmed with an id above zero. The form is disposed in either case.
                If frmOp.ShowDialog(Me) = DialogResult.OK AndAlso frmOp.IDOperatore > 0 Then
                    cmbIDOperatore.Value = frmOp.IDOperatore
                    ImpostaOperatorePerTutteLeRighe(frmOp.IDOperatore)
                End If
                frmOp.Dispose()
            Case "cmdApplicaPromo"
                ' CalcolaTotale runs after the pass so the totals reflect the line amounts just
                ' rewritten.
                applicaPromoArticoli()
                CalcolaTotale()
            Case "cmdStornaPromo"
                ' resettaValori True rebuilds every non-excluded promo line at list price. The
                ' Nothing argument is then not used.
                stornaPromoArticoli(True, Nothing)
                CalcolaTotale()
            Case "DatiReso"
                DatiResoRiga()
            Case "cmdApriTouch"
                ' The same command opens the touch panel when it is hidden and closes it when it
                ' is shown.
                If boolTouchVisibile Then ChiudiTouch() Else ApriTouch()
            Case "StampaComanda"
                StampaRigheComanda()
            Case "ApriVistaTavoli"
                Dim frmTavoli As New dlgVisualizzaTavoli
                If frmTavoli.ShowDialog(frmDorvoRio) = DialogResult.OK Then
                    If frmTavoli.Risultato = dlgVisualizzaTavoli.RisultatoSceltaTavoli.NuovoTavolo Then
                        ' the table just laid (its TestataNN.csv in the first free slot) opens in a new receipt tab
                        frmDorvoRio.caricaTabViste()
                    Else
                        ' the tab of the table chosen comes forward
                        For Each pannello As Janus.Windows.UI.Dock.UIPanel In frmDorvoRio.uiTabVistaPanel.Panels
                            ' Each receipt tab's panel name is built from the table number.
                            ' Example: table 5 gives "uiVista5Panel", and table 0 gives
                            ' "uiVistaPanel".
                            If pannello.Name = "uiVista" & If(frmTavoli.TavoloScelto = 0, "", frmTavoli.TavoloScelto.ToString) & "Panel" Then frmDorvoRio.uiTabVistaPanel.SelectPanel(pannello, True)
                        Next
                    End If
                End If
                ' The tables dialog is disposed whether or not it was confirmed.
                frmTavoli.Dispose()
            Case "cmdAperturaCassetto", "cmdChiusuraFiscale", "cmdUltimoScontrino", "cmdStampaGiornata", "cmdFinanziarioGenerale"
                Try
                    ' A new CassaManager is built from the configuration on each click of these
                    ' commands. Its port and printer settings are therefore read fresh every time.
                    Dim CS As New CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                    CS.MessaggiDebug = CFGManager.MessaggiDebugCassa
                    If e.Command.Key = "cmdAperturaCassetto" Then
                        CS.AperturaCassetto()
                    ElseIf e.Command.Key = "cmdUltimoScontrino" Then
                        CS.StampaUltimoScontrino()
                    ElseIf e.Command.Key = "cmdStampaGiornata" Then
                        ' the receipts of the view's day
                        CS.StampaGiornata(Data)
                    ElseIf e.Command.Key = "cmdFinanziarioGenerale" Then
                        CS.StampaFinanziario()
                    ElseIf frmMsgBox.MostraMessaggio("Eseguire la chiusura fiscale della cassa?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                        CS.ChiusuraGiornata()
                    End If
                Catch ex As Exception
                    ' Any failure of a register command is logged with its key and shown with the
                    ' exception message, and the view stays open.
                    MyLog.SystemError("viewSC", "Errore nell'operazione di cassa " & e.Command.Key, ex)
                    frmMsgBox.MostraMessaggio("Errore nell'operazione di cassa: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Righe da un file di barcode (una riga per capo), come il carico da file delle bolle.
    ''' </summary>
    Private Sub CaricaArticoliDaFile(ByVal strFileTXT As String)
        Try
            Dim lstNonTrovati As New List(Of String)
            ' lstNonTrovati is passed into the import and reported afterwards. Ids the import puts
            ' in it are counted together with those added below.
            Dim LstArticoli As List(Of SelectTaglieColori.ArticoloSelezionato) = New Griglia2File(strFileTXT).AvviaProceduraImport(False, lstNonTrovati)
            If LstArticoli.Count > 0 Then
                ' AggiungiRigheArticoli returns the ids of the articles it actually added as
                ' lines.
                Dim lstAggiunti As List(Of String) = AggiungiRigheArticoli(LstArticoli)
                ' Each imported id that was not added is appended once, because of Distinct.
                ' Example: three entries of the same id, none added, count as one.
                lstNonTrovati.AddRange(From a In LstArticoli Where Not lstAggiunti.Contains(a.IdArticolo) Select a.IdArticolo Distinct)
            End If
            ' The log entry and the warning appear only when at least one id was not found. The
            ' warning gives the count and points to the Messaggi tab.
            If lstNonTrovati.Count > 0 Then
                MyLog.UserError("viewSC", "Carico scontrino da file " & strFileTXT & ": articoli non trovati:" & String.Join(";", lstNonTrovati.ToArray), Nothing)
                frmMsgBox.MostraMessaggio("ATTENZIONE: " & lstNonTrovati.Count & " ARTICOLI NON TROVATI !!!" & vbCrLf & "(vedere la tab Messaggi per i dettagli)", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "ARTICOLI NON TROVATI NEL CARICO DA FILE", Nothing)
            End If
            ' This runs after any import that did not throw, even when no line was added.
            scontrinoModificato(True)
        Catch ex As Exception
            ' An import error is shown with its message and logged. scontrinoModificato is not
            ' called in that case.
            frmMsgBox.MostraMessaggio("Errore nel caricamento dei dati da file: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("viewSC", "Nel carico di file di Barcode nello scontrino.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Dati dello scontrino fiscale d'origine per la riga di reso corrente (Sh+F5).
    ''' </summary>
    Private Sub DatiResoRiga()
        ' The form opens only on a data record whose TipoAzione is RES. Any other row gets the
        ' message and nothing changes.
        If gridArticoli.GetRow Is Nothing OrElse gridArticoli.GetRow.RowType <> RowType.Record OrElse CStr(gridArticoli.GetValue("TipoAzione")) <> ScontrinoManager.TipoVendita.RES.ToString Then
            frmMsgBox.MostraMessaggio("Selezionare una riga di reso.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        ' The dialog starts from the view's current reso fields, the row's importo and its article
        ' id.
        Dim frmGestioneResi As New dlgDatiScontrinoReso(IDNegozio, NumeroCassa, numScReso, chiusuraScReso, dataScReso, matricolaScReso, gridArticoli.GetValue("importo"), gridArticoli.GetValue("IDArticolo").ToString, True)
        ' On OK the chosen values are stored in the view's fields, so the next return line starts
        ' from them. They are also copied into this row's cells.
        If frmGestioneResi.ShowDialog() = Windows.Forms.DialogResult.OK Then
            numScReso = frmGestioneResi.numeroScontrino
            chiusuraScReso = frmGestioneResi.numeroChiusuraScontrino
            dataScReso = frmGestioneResi.dataScontrino
            matricolaScReso = frmGestioneResi.matricolaRT
            negozioScReso = frmGestioneResi.idNegozio
            cassaScReso = frmGestioneResi.numeroCassa
            ' The date is written to the row as a short date string, not as a date.
            gridArticoli.SetValue("dataScReso", dataScReso.ToShortDateString)
            gridArticoli.SetValue("numScReso", numScReso)
            gridArticoli.SetValue("numChiusScReso", chiusuraScReso)
            gridArticoli.SetValue("cassaScReso", cassaScReso)
            gridArticoli.SetValue("idNegozioScReso", negozioScReso)
            gridArticoli.SetValue("MatricolaRTReso", matricolaScReso)
            ' UpdateData commits the cell values set above before the receipt is marked modified.
            gridArticoli.UpdateData()
            scontrinoModificato(True)
        End If
        AttivaRiga(True)
    End Sub

    ''' <summary>
    ''' Adds one panel with a full-size button for each touch category this shop may use, in
    ''' Sequenza order.
    ''' </summary>
    Private Sub CaricaCategorie()

        ' Using disposes the connection when the loop ends, even if reading throws.
        Using cn2 As Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
            Dim da2 As Data.Common.DbDataReader
            Dim cmd2 As Data.Common.DbCommand
            Dim uiButton As Janus.Windows.EditControls.UIButton
            Dim uiPanel As Janus.Windows.UI.Dock.UIPanel
            ' The LEFT JOIN looks for an Accesso row for this category, table and shop.
            ' COALESCE(Accesso, 1) = 1 keeps categories with no such row as well as those with
            ' Accesso 1. Replace doubles each single quote, so the shop id stays inside the SQL
            ' literal.
            cmd2 = MyCastDB.NuovoCommand(" SELECT " & _
                                         "TouchCategoria.IDCategoria, " & _
                                         "TouchCategoria.Descrizione, " & _
                                         "TouchCategoria.Sequenza, " & _
                                         "TouchCategoria.IDStile, " & _
                                         "TouchCategoria.Note, " & _
                                         "TouchCategoria.DataIns, " & _
                                         "TouchCategoria.UserIns, " & _
                                         "TouchCategoria.DataMod, " & _
                                         "TouchCategoria.UserMod " & _
                                         " FROM TouchCategoria LEFT JOIN Accesso ON TouchCategoria.IDCategoria = Accesso.Chiave AND Accesso.Tabella = 'TouchCategoria' and Accesso.IDNegozio='" & Replace(IDNegozio, "'", "''") & "' " & _
                                         " WHERE " & _
                                         "COALESCE (Accesso.Accesso, 1) = 1 " & _
                                         "ORDER BY TouchCategoria.Sequenza", cn2)

            ' Each record read adds one panel and one button. With no rows, pnlCategorie gets
            ' nothing.
            da2 = cmd2.ExecuteReader
            While da2.Read
                uiPanel = New Janus.Windows.UI.Dock.UIPanel
                uiPanel.Location = New System.Drawing.Point(0, 0)
                ' IDCategoria in the control names keeps each panel and button name distinct.
                uiPanel.Name = "uiPanel" & da2.GetInt32(da2.GetOrdinal("IDCategoria")).ToString
                ' Every panel gets TabIndex 4 and the caption is hidden, so only the button shows.
                uiPanel.TabIndex = 4
                uiPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False

                uiButton = New Janus.Windows.EditControls.UIButton
                ' Dock Fill makes the button cover the whole panel, so this location has no
                ' visible effect.
                uiButton.Location = New System.Drawing.Point(466, 9)
                uiButton.Name = "btnGrp" & da2.GetInt32(da2.GetOrdinal("IDCategoria")).ToString
                uiButton.TabIndex = 0
                ' GetString throws on a NULL Descrizione, and the exception leaves this method
                ' with the panels already added.
                uiButton.Text = da2.GetString(da2.GetOrdinal("Descrizione"))
                uiButton.Dock = DockStyle.Fill
                ' Tag carries IDCategoria as a string for ApriReparto.
                uiButton.Tag = da2.GetInt32(da2.GetOrdinal("IDCategoria")).ToString
                ' Every button shares ApriReparto. The handler tells the categories apart by the
                ' Tag set above.
                AddHandler uiButton.Click, AddressOf ApriReparto
                uiPanel.InnerContainer.Controls.Add(uiButton)
                ' Panels are added in the order the reader returns them, so the query's ORDER BY
                ' decides the order on screen.
                pnlCategorie.Panels.Add(uiPanel)

            End While
            ' The reader is closed before Using disposes the connection.
            da2.Close()

        End Using

    End Sub

End Class
