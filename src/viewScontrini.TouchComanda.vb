' Builds a touch-screen keypad of article buttons from database rows, styles them from shared
' color schemes, and turns a button click into an article row through AggiungiRigheArticoliDaKit.
' CaricaFormattazioni must fill vsBottoni before buttons are styled, because ImpostaBottone only
' points each button at a scheme named "sc" plus the style ID. ApriTouch and ChiudiTouch switch
' the article grid between a reduced touch layout and the standard one, keeping column widths and
' the visible-column list in form fields so each layout can be restored. The Comanda region prints
' the pending comanda lines either through CassaManager or as raw bytes to a thermal printer, then
' empties the pending list.
Imports DorvoRio.fendalia.common
Imports Janus.Windows.Common
Imports Janus.Windows.EditControls
Imports System.Data.Common
Imports DorvoRio.Manager


Partial Public Class viewScontrini
    Inherits viewBase

    ''' <summary>
    ''' Click handler for a category button: the sender's Tag holds the category ID, and the article
    ''' grid is cleared and rebuilt with one button per TouchPulsante row of that category, in
    ''' Sequenza order.
    ''' </summary>
    Private Sub ApriReparto(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.grigliaTouchArticoli.Controls.Clear()
        Using oTouchStile As DbConnection = SQLDatabase.getNewOpenConnection()
            ' The LEFT JOIN with COALESCE shows a button that has no Accesso row for this store
            ' and hides it only when an Accesso row for the store holds a value other than 1.
            Dim oCmdTouch As DbCommand = MyCastDB.NuovoCommand(" select TouchPulsante.*  FROM TouchPulsante LEFT JOIN Accesso ON TouchPulsante.IDPulsante = Accesso.Chiave AND Accesso.Tabella = 'TouchPulsante' and Accesso.IDNegozio=@IDNegozio  WHERE COALESCE (Accesso.Accesso, 1) = 1 and IDCategoria = @Categoria  ORDER BY TouchPulsante.Sequenza ", oTouchStile)
            Dim parNegozio As DbParameter = oCmdTouch.CreateParameter()
            parNegozio.ParameterName = "@IDNegozio"
            ' A Nothing store ID is sent as an empty string rather than DBNull, so the join
            ' matches only Accesso rows whose IDNegozio is empty.
            parNegozio.Value = If(Me.IDNegozio, String.Empty)
            oCmdTouch.Parameters.Add(parNegozio)
            oCmdTouch.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", MyCastDB.tipiDati.Intero, 50))
            oCmdTouch.Parameters("@Categoria").Value = CType(sender, UIButton).Tag
            Dim oTouchPul As DbDataReader = oCmdTouch.ExecuteReader

            Do While oTouchPul.Read
                Dim btnapp As New UIButton()
                With btnapp
                    .Location = New Point(466, 9)
                    .Name = "btnArt" & oTouchPul.GetInt32(oTouchPul.GetOrdinal("IDPulsante")).ToString
                    .TabIndex = 0
                    .Text = oTouchPul.GetString(oTouchPul.GetOrdinal("Descrizione"))
                    .Dock = DockStyle.None
                End With

                Dim strIDArticoloDB As String = oTouchPul.GetString(oTouchPul.GetOrdinal("IDArticolo"))
                ' A null Coefficente is read as 1 and a null Prezzo as 0.
                Dim decCoefficente As Decimal = If(Not oTouchPul.IsDBNull(oTouchPul.GetOrdinal("Coefficente")), oTouchPul.GetDecimal(oTouchPul.GetOrdinal("Coefficente")), 1)
                Dim decPrezzo As Decimal = If(Not oTouchPul.IsDBNull(oTouchPul.GetOrdinal("Prezzo")), oTouchPul.GetDecimal(oTouchPul.GetOrdinal("Prezzo")), 0)
                ' The Tag packs the data for AggiungiArticoloClick as "ID//coefficient" or
                ' "ID//coefficient//price"; for example ID "A12", coefficient 2 and price 3.5 give
                ' "A12//2//3.5". A zero or null price leaves out the third part, so a button
                ' cannot carry an explicit price of zero.
                If decPrezzo = 0 Then
                    btnapp.Tag = strIDArticoloDB & "//" & decCoefficente.ToString
                Else
                    btnapp.Tag = strIDArticoloDB & "//" & decCoefficente.ToString & "//" & decPrezzo.ToString
                End If

                btnapp.Size = New Size(oTouchPul.GetInt32(oTouchPul.GetOrdinal("Larghezza")), oTouchPul.GetInt32(oTouchPul.GetOrdinal("Altezza")))


                ' Each button opens its own connection for its style, while this reader stays open
                ' on the first connection.
                ImpostaBottone(btnapp, oTouchPul.GetInt32(oTouchPul.GetOrdinal("IDStile")))



                ' The handler only reads back the Tag built above, so the Tag format and the
                ' parsing there must change together.
                AddHandler btnapp.Click, AddressOf AggiungiArticoloClick

                Me.grigliaTouchArticoli.Controls.Add(btnapp)
            Loop
            oTouchPul.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Decodes the clicked button's Tag and adds that article as a single-item list. Example:
    ''' "A12//2//3.5" gives ID "A12", coefficient 2 and price 3.5; "A12" alone gives coefficient 1
    ''' and no price.
    ''' </summary>
    Private Sub AggiungiArticoloClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim decCoefficente As Decimal
        Dim decPrezzo As Decimal?
        Dim strIDArticolo As String
        ' Tag values are written with Decimal.ToString and read back with Decimal.TryParse, both
        ' in the current culture, so the round trip holds as long as the culture does not change
        ' between building and clicking.
        Dim DatiSup As List(Of String) = Split(CType(sender, UIButton).Tag.ToString, "//").ToList
        strIDArticolo = DatiSup(0)

        Dim listaTgCol As New List(Of SelectTaglieColori.ArticoloSelezionato)

        If DatiSup.Count > 1 Then
            ' A coefficient that does not parse falls back to 1 instead of failing the click.
            If Decimal.TryParse(DatiSup(1), decCoefficente) = False Then decCoefficente = 1
        Else
            decCoefficente = 1
        End If

        If DatiSup.Count > 2 Then
            Dim decPrezzoTMP As Decimal
            ' An unparsable price is treated the same as a missing one, so the article is added
            ' without an explicit price.
            If Decimal.TryParse(DatiSup(2), decPrezzoTMP) = False Then
                decPrezzo = Nothing
            Else
                decPrezzo = decPrezzoTMP
            End If
        Else
            decPrezzo = Nothing
        End If

        ' Picks the constructor overload: without a price the two-argument form is used, otherwise
        ' the price is passed too.
        If decPrezzo Is Nothing Then
            listaTgCol.Add(New SelectTaglieColori.ArticoloSelezionato(strIDArticolo, decCoefficente))
        Else
            listaTgCol.Add(New SelectTaglieColori.ArticoloSelezionato(strIDArticolo, decCoefficente, decPrezzo.Value))
        End If


        Me.AggiungiRigheArticoliDaKit(listaTgCol)

    End Sub

    ''' <summary>
    ''' Looks up the TouchStile row for idStile; when no row exists the button keeps its current
    ''' font and color scheme. Bold and Italico are on only when stored as exactly 1.
    ''' </summary>
    Public Sub ImpostaBottone(ByRef btnApp As UIButton, ByVal idStile As Integer)
        Using oTouchStile As DbConnection = SQLDatabase.getNewOpenConnection()
            Dim ocmd As DbCommand = MyCastDB.NuovoCommand("Select * from TouchStile WHERE IDStile=@Stile ", oTouchStile)
            ocmd.Parameters.Add(MyCastDB.NuovoParametro("@Stile", MyCastDB.tipiDati.Intero, 50))
            ocmd.Parameters("@Stile").Value = idStile
            Dim oApp As DbDataReader = ocmd.ExecuteReader
            If oApp.Read = True Then
                Dim newFontStyle As FontStyle = FontStyle.Regular
                If oApp.GetInt32(oApp.GetOrdinal("Bold")) = 1 Then newFontStyle = newFontStyle Or FontStyle.Bold
                If oApp.GetInt32(oApp.GetOrdinal("Italico")) = 1 Then newFontStyle = newFontStyle Or FontStyle.Italic
                ' Builds a new font with the button's existing family and size and the combined
                ' style flags.
                btnApp.Font = New Font(btnApp.Font, newFontStyle)
                btnApp.VisualStyleManager = Me.vsBottoni
                ' The scheme name must match one added by CaricaFormattazioni, which uses the same
                ' "sc" plus IDStile pattern.
                btnApp.ColorScheme = "sc" & oApp.GetInt32(oApp.GetOrdinal("IDStile")).ToString
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Creates one Janus color scheme per TouchStile row and adds it to vsBottoni. Sfondo and
    ''' Colore are stored as ARGB integers, and their alpha is forced to 255, so a stored value with
    ''' alpha 0 still yields an opaque color.
    ''' </summary>
    Public Sub CaricaFormattazioni()
        Using oTouchStile As DbConnection = SQLDatabase.getNewOpenConnection()
            Dim oCmdstile As DbCommand = MyCastDB.NuovoCommand("Select * from TouchStile", oTouchStile)
            Dim oTouchStilini As DbDataReader = oCmdstile.ExecuteReader

            Do While oTouchStilini.Read
                Dim coloreSfondo As System.Drawing.Color
                Dim colorAlfa As System.Drawing.Color
                coloreSfondo = Color.FromArgb(oTouchStilini.GetInt32(oTouchStilini.GetOrdinal("Sfondo")))
                coloreSfondo = Color.FromArgb(255, coloreSfondo.R, coloreSfondo.G, coloreSfondo.B)
                colorAlfa = Color.FromArgb(oTouchStilini.GetInt32(oTouchStilini.GetOrdinal("Colore")))
                colorAlfa = Color.FromArgb(255, colorAlfa.R, colorAlfa.G, colorAlfa.B)

                ' The constructor receives the raw Sfondo color with its stored alpha, but
                ' SetColors below applies the opaque copy.
                Dim appCS As New Janus.Windows.Common.JanusColorScheme("sc" & oTouchStilini.GetInt32(oTouchStilini.GetOrdinal("IDStile")).ToString, Color.FromArgb(oTouchStilini.GetInt32(oTouchStilini.GetOrdinal("Sfondo"))))
                appCS.VisualStyle = Janus.Windows.Common.VisualStyle.Standard
                appCS.UseThemes = False
                appCS.VisualStyle = Janus.Windows.Common.VisualStyle.Standard
                appCS.ResetColors()
                'We set the array of colors.
                appCS.SetColors(coloreSfondo)
                'We change the control's text color.
                appCS.ControlTextColor = colorAlfa
                vsBottoni.ColorSchemes.Add(appCS)
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Switches the grid to the touch layout. Widths are saved before the panel state changes, so
    ''' they go into the list of the layout being left.
    ''' </summary>
    Private Sub ApriTouch()
        SalvaLarghezzaColonne()
        Me.pnlTouch.Closed = False

        ' The touch panel takes two thirds of the form width, e.g. 900 pixels gives 600.
        Me.pnlTouch.Width = CInt(Me.Width / 3 * 2)

        ' Records the indices of the columns visible before the switch, e.g. ";0;2;5;", so
        ' ChiudiTouch can restore them.
        strElencoColonneVisibili = ";"
        For intindice As Integer = 0 To Me.gridArticoli.RootTable.Columns.Count - 1
            If Me.gridArticoli.RootTable.Columns(intindice).Visible = True Then
                strElencoColonneVisibili += intindice.ToString + ";"
            End If
            ' Keys are compared in upper case, so only BARCODE, DESCRIZIONE and IMPORTO stay
            ' visible in any letter case; BARCODE and IMPORTO also get fixed widths.
            Select Case Me.gridArticoli.RootTable.Columns(intindice).Key.ToUpper
                Case "BARCODE"
                    Me.gridArticoli.RootTable.Columns(intindice).Visible = True
                    Me.gridArticoli.RootTable.Columns(intindice).Width = 130
                Case "DESCRIZIONE"
                    Me.gridArticoli.RootTable.Columns(intindice).Visible = True
                Case "IMPORTO"
                    Me.gridArticoli.RootTable.Columns(intindice).Visible = True
                    Me.gridArticoli.RootTable.Columns(intindice).Width = 110
                Case Else
                    Me.gridArticoli.RootTable.Columns(intindice).Visible = False
            End Select
        Next

        Me.boolTouchVisibile = True
        Me.cmdApriTouch.Text = "Chiudi Touch"
        Me.chkParziale.Visible = False
        Me.btnSalva.Visible = False
        Me.btnEsci.Visible = False

        ' Reapplies widths saved for the touch layout, if any, after the fixed widths above.
        ImpostaLarghezzaColonne()

    End Sub

    ''' <summary>
    ''' Restores the standard layout: every column is hidden, then the indices recorded by ApriTouch
    ''' are shown again.
    ''' </summary>
    Private Sub ChiudiTouch()
        SalvaLarghezzaColonne()
        Me.pnlTouch.Closed = True
        If strElencoColonneVisibili Is Nothing = False Then
            For intCol As Integer = 0 To Me.gridArticoli.RootTable.Columns.Count - 1
                Me.gridArticoli.RootTable.Columns(intCol).Visible = False
            Next intCol
            Dim oListElencoCol As List(Of String) = strElencoColonneVisibili.Split(";"c).ToList
            For intIndice As Integer = 0 To oListElencoCol.Count - 1
                ' Splitting ";0;2;" yields "", "0", "2" and "", so the empty pieces from the
                ' leading and trailing separators are skipped before CInt.
                If oListElencoCol(intIndice) <> "" Then
                    Me.gridArticoli.RootTable.Columns(CInt(oListElencoCol(intIndice))).Visible = True
                End If
            Next intIndice
        End If
        Me.boolTouchVisibile = False
        ' Cleared so that a second close without a new open skips the column restore.
        strElencoColonneVisibili = Nothing
        Me.cmdApriTouch.Text = "Apri Touch"
        Me.chkParziale.Visible = True
        Me.btnSalva.Visible = True
        Me.btnEsci.Visible = True
        ImpostaLarghezzaColonne()
    End Sub

    ''' <summary>
    ''' Saves every column width into the touch or standard list, chosen by whether pnlTouch is
    ''' visible at the time of the call.
    ''' </summary>
    Private Sub SalvaLarghezzaColonne()
        If Me.pnlTouch.Visible = True Then
            Me.ListLarghezzaColonneTouch = New List(Of Integer)

            For intIndice As Integer = 0 To Me.gridArticoli.RootTable.Columns.Count - 1
                Me.ListLarghezzaColonneTouch.Add(Me.gridArticoli.RootTable.Columns(intIndice).Width)
            Next intIndice
        Else
            Me.ListLarghezzaColonneStandard = New List(Of Integer)

            For intIndice As Integer = 0 To Me.gridArticoli.RootTable.Columns.Count - 1
                Me.ListLarghezzaColonneStandard.Add(Me.gridArticoli.RootTable.Columns(intIndice).Width)
            Next intIndice
        End If
    End Sub

    ''' <summary>
    ''' Restores widths by column index, so the saved list must have at least as many entries as the
    ''' grid has columns.
    ''' </summary>
    Private Sub ImpostaLarghezzaColonne()
        If Me.pnlTouch.Visible = True Then
            If Me.ListLarghezzaColonneTouch Is Nothing = False Then
                For intIndice As Integer = 0 To Me.gridArticoli.RootTable.Columns.Count - 1
                    Me.gridArticoli.RootTable.Columns(intIndice).Width = Me.ListLarghezzaColonneTouch(intIndice)
                Next intIndice
            End If
        Else
            If Me.ListLarghezzaColonneStandard Is Nothing = False Then
                For intIndice As Integer = 0 To Me.gridArticoli.RootTable.Columns.Count - 1
                    Me.gridArticoli.RootTable.Columns(intIndice).Width = Me.ListLarghezzaColonneStandard(intIndice)
                Next intIndice
            End If
        End If
    End Sub


    Private Sub chkParziale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkParziale.CheckedChanged
        ' Any change to the partial checkbox discards the remembered row selection.
        Me.listRigheSelezionate = New List(Of Integer)

    End Sub

    Private Sub chkFiscale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiscale.CheckedChanged

    End Sub

    ''' <summary>
    ''' With partial mode on, switches the grid to multiple selection and reselects the stored row
    ''' positions.
    ''' </summary>
    Private Sub SelezionaRigheParziali()
        If Me.chkParziale.Checked Then
            Me.gridArticoli.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection

            Me.gridArticoli.SelectedItems.Clear()
            For Each inum As Integer In Me.listRigheSelezionate
                Me.gridArticoli.SelectedItems.Add(inum)
            Next

        End If

    End Sub


    Private Sub txtDescrizioneAggiuntiva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescrizioneAggiuntiva.TextChanged
        ' The text of the grandparent control is also printed as the "RIF:" line of the comanda;
        ' the header is saved to file on every keystroke.
        Me.Parent.Parent.Text = Me.txtDescrizioneAggiuntiva.Text
        SalvaTestataScontrinoSuFile()
    End Sub


#Region "Comanda"

    ''' <summary>
    ''' Prints the pending comanda lines, doing nothing when there are none. TERMICAStampaCommessa
    ''' chooses between CassaManager's free-form receipt and raw bytes sent to the named thermal
    ''' printer.
    ''' </summary>
    Private Sub StampaRigheComanda()
        Try
            If elencoNuoviArticoliComanda.Count > 0 Then
                If CFGManager.TERMICAStampaCommessa = False Then
                    Dim oManager As New CassaManager(DorvoRio.Manager.CFGManager.TipoCassa, DorvoRio.Manager.CFGManager.COMPorta, DorvoRio.Manager.CFGManager.COMVelocita, DorvoRio.Manager.CFGManager.GetCOMParita, _
                                      DorvoRio.Manager.CFGManager.COMDataBits, DorvoRio.Manager.CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                    Dim listHead As List(Of String) = New List(Of String)
                    Dim listBody As List(Of String) = New List(Of String)
                    Dim listFoot As List(Of String) = New List(Of String)

                    listHead.Add("*********************************************************")
                    listHead.Add("COMANDA DEL " + Date.Now.ToString("dd/MM/yyyy HH:mm"))
                    listHead.Add("RIF: " + Me.Parent.Parent.Text)
                    listHead.Add("*********************************************************")
                    listHead.Add(" ")

                    ' listBody refers to the same list as the field; the field is then given a new
                    ' list instead of being cleared, so the printed list is not changed
                    ' afterwards.
                    listBody = elencoNuoviArticoliComanda

                    listFoot.Add(" ")
                    listFoot.Add("*********************************************************")
                    listFoot.Add(" ")

                    oManager.StampaScontrinoLibero(listHead, listBody, listFoot)

                    elencoNuoviArticoliComanda = New List(Of String)
                Else 'Termica
                    Dim comandaTermica(0) As Byte
                    ' ESC @ is the ESC/POS printer reset; GS ! with 1 sets double height for the
                    ' header and with 0 returns to normal size for the article lines.
                    Dim temp = System.Text.Encoding.UTF8.GetBytes(Chr(27) & "@" & Chr(10) & Chr(10) & Chr(10))
                    temp = Me.AggiungiStringa(temp, Chr(29) & Chr(33) & Chr(1))
                    temp = Me.AggiungiStringa(temp, "".PadLeft(42, "*"c) & Chr(10))

                    temp = Me.AggiungiStringa(temp, ("COMANDA DEL " + Date.Now.ToString("dd/MM/yyyy HH:mm") & Chr(10)))
                    temp = Me.AggiungiStringa(temp, ("RIF: " + Me.Parent.Parent.Text & Chr(10)))

                    temp = Me.AggiungiStringa(temp, "".PadLeft(42, "*"c) & Chr(10))
                    temp = Me.AggiungiStringa(temp, Chr(29) & Chr(33) & Chr(0))
                    For ilistidx As Integer = 0 To Me.elencoNuoviArticoliComanda.Count - 1
                        temp = Me.AggiungiStringa(temp, Me.elencoNuoviArticoliComanda(ilistidx) & Chr(10))
                    Next
                    temp = Me.AggiungiStringa(temp, Chr(29) & Chr(33) & Chr(1))
                    temp = Me.AggiungiStringa(temp, "".PadLeft(42, "*"c) & Chr(10))
                    temp = Me.AggiungiStringa(temp, Chr(29) & Chr(33) & Chr(0))
                    ' Padding a one-character string to length 6 with line feeds gives six line
                    ' feeds, feeding the paper before GS V cuts it.
                    temp = Me.AggiungiStringa(temp, Chr(10).ToString.PadLeft(6, Chr(10)))
                    temp = Me.AggiungiStringa(temp, Chr(29) & "V" & "1")
                    ' The pending list is reset only after sending, so when an exception is caught
                    ' the lines stay pending and the next call prints them along with any new
                    ' ones.
                    Call Functions.StampaTestoEtichette(temp, CFGManager.TERMICANomeStampante)
                    elencoNuoviArticoliComanda = New List(Of String)
                End If

            End If

        Catch ex As Exception

            ' Errors are logged and shown to the user instead of being thrown, so the caller
            ' continues normally.
            Dim message As String = "Errore nella stampa della comanda"
            MyLog.SystemError("viewSC", message, ex)

            frmMsgBox.MostraMessaggio(message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Returns a new array holding Origine followed by the UTF-8 bytes of the string, e.g. 3 bytes
    ''' plus "AB" gives 5 bytes; Origine itself is not changed, and each call copies the whole
    ''' buffer again.
    ''' </summary>
    Private Function AggiungiStringa(ByVal Origine() As Byte, ByVal strDaAggiungere As String) As Byte()
        Dim temp() As Byte
        Dim arrApp(0) As Byte

        temp = System.Text.Encoding.UTF8.GetBytes(strDaAggiungere)

        Array.Resize(arrApp, Origine.Length + temp.Length)
        Origine.CopyTo(arrApp, 0)
        temp.CopyTo(arrApp, Origine.Length)
        Return arrApp
    End Function
#End Region

End Class
