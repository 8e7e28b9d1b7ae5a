Imports System.Data
Imports System.Data.Common
Imports System.Xml
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports Janus.Windows.GridEX

''' <summary>
''' The general print filter (Impostazioni > Filtri Stampe and the Filtri button of the report forms).
''' One grid per article field lists its codes: the ticked codes of the Filtri tab are the codes the
''' reports keep, those of the Esclusioni tab the codes they leave out while Attiva Esclusioni is on.
''' OK writes them to ConfigurationFiles\Stampe.xml, section filtroStandard, which FiltroManager reads
''' for every report; Gestione Filtri keeps named copies (sections filtro&lt;Nome&gt;) to load back.
''' </summary>
Public Class frmFiltroGenerale

    Private Const FILTRO_STANDARD As String = "Standard"
    Private Const PREFISSO_SEZIONE As String = "filtro"

    ' Key in Stampe.xml → include grid, and → exclusion grid (FiltroManager reads the same keys).
    Private mFiltri As Dictionary(Of String, GridEX)
    Private mEsclusioni As Dictionary(Of String, GridEX)
    Private mStagioni As Dictionary(Of String, Janus.Windows.EditControls.UICheckBox)

    Private ReadOnly Property FileStampe() As String
        Get
            Return Application.StartupPath & "\ConfigurationFiles\Stampe.xml"
        End Get
    End Property

    Private Sub frmFiltroGenerale_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        mFiltri = New Dictionary(Of String, GridEX) From {
            {"Articolo", grdArticolo}, {"Marchio", grdMarchio}, {"Reparto", grdReparto}, {"Gruppo", grdGruppo},
            {"Famiglia", grdFamiglia}, {"Sesso", grdSesso}, {"Fascia", grdEta}, {"Tipologia", grdTipologia},
            {"Taglia", grdTaglia}, {"Colore", grdColore}, {"Modello", grdModello}, {"Fornitore", grdFornitore},
            {"AnnoStagione", grdStagione}, {"Ordine", grdOrdine}}
        mEsclusioni = New Dictionary(Of String, GridEX) From {
            {"Articolo", grdEscludiArticolo}, {"Marchio", grdEscludiMarchio}, {"Reparto", grdEscludiReparto},
            {"Gruppo", grdEscludiGruppo}, {"Famiglia", grdEscludiFamiglia}, {"Sesso", grdEscludiSesso},
            {"Fascia", grdEscludiEta}, {"Tipologia", grdEscludiTipologia}, {"Taglia", grdEscludiTaglia},
            {"Colore", grdEscludiColore}, {"Modello", grdEscludiModello}}
        mStagioni = New Dictionary(Of String, Janus.Windows.EditControls.UICheckBox) From {
            {"A", chkSTAA}, {"I", chkSTAI}, {"P", chkSTAP}, {"E", chkSTAE}, {"C", chkSTAC}}

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            Dim desvar As New DesvarManager
            For Each campo As KeyValuePair(Of String, String) In New Dictionary(Of String, String) From {
                    {"Marchio", "MAR"}, {"Reparto", "REP"}, {"Gruppo", "GRP"}, {"Famiglia", "FAM"}, {"Sesso", "SES"},
                    {"Fascia", "FAS"}, {"Tipologia", "TIP"}, {"Taglia", "TAGLIA"}, {"Colore", "COLORE"}, {"Modello", "MOD"}}
                Dim tabella As DataTable = NuovaTabella()
                For Each dv As DesvarManager.DesVar In desvar.leggi(campo.Value)
                    tabella.Rows.Add(dv.Codice, dv.Descrizione)
                Next
                Carica(campo.Key, tabella)
            Next

            Dim fornitori As DataTable = NuovaTabella()
            For Each f As ClientiManager.Cliente In New ClientiManager().leggiClienti(ClientiManager.TipoCliente.Fornitore)
                fornitori.Rows.Add(f.Codice, f.RagioneSociale)
            Next
            Carica("Fornitore", fornitori)

            Carica("Articolo", LeggiTabella("SELECT Articolo AS Codice, MAX(Descrizione) AS Descrizione FROM Articolo GROUP BY Articolo ORDER BY Articolo"))
            Carica("AnnoStagione", LeggiTabella("SELECT DISTINCT Anno + Stagione AS Codice, Anno + ' ' + Stagione AS Descrizione FROM Articolo WHERE Anno IS NOT NULL AND Stagione IS NOT NULL ORDER BY Anno + Stagione DESC"))
            Carica("Ordine", LeggiTabella("SELECT CONVERT(nvarchar(10), IDOrdineT) AS Codice, NumOrd + ' - ' + CONVERT(nvarchar(10), DataOrd, 103) AS Descrizione FROM OrdineT ORDER BY DataOrd DESC"))

            CaricaElencoFiltri()
            LeggiFiltro(FILTRO_STANDARD, True, True)
        Catch ex As Exception
            MyLog.SystemError("frmFiltroGenerale", "Errore nel caricamento dei filtri", ex)
            frmMsgBox.MostraMessaggio("Errore nel caricamento dei filtri." & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

#Region " Griglie "
    Private Function NuovaTabella() As DataTable
        Dim t As New DataTable
        t.Columns.Add("Codice", GetType(String))
        t.Columns.Add("Descrizione", GetType(String))
        Return t
    End Function

    Private Function LeggiTabella(ByVal strSql As String) As DataTable
        Dim t As DataTable = NuovaTabella()
        Dim dr As DbDataReader = Nothing
        Try
            dr = MyCastDB.NuovoCommand(strSql, SQLDatabase.getDefaultOpenConnection).ExecuteReader
            While dr.Read
                t.Rows.Add(Functions.DBNull2STR(dr("Codice")), Functions.DBNull2STR(dr("Descrizione")))
            End While
        Catch ex As Exception
            ' A list that can't be read stays empty; the other fields can still be filtered.
            MyLog.SystemError("frmFiltroGenerale", "Errore nella lettura dei codici: " & strSql, ex)
        Finally
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try
        Return t
    End Function

    ' The include grid and, where there is one, the exclusion grid of a field get their own copy.
    Private Sub Carica(ByVal campo As String, ByVal tabella As DataTable)
        mFiltri(campo).DataSource = tabella
        If mEsclusioni.ContainsKey(campo) Then mEsclusioni(campo).DataSource = tabella.Copy
    End Sub

    Private Function CodiciSelezionati(ByVal grd As GridEX) As String
        ' Filters typed in the grid would hide ticked rows, so they are removed first.
        grd.RemoveFilters()
        Return String.Join(",", (From r As GridEXRow In grd.GetCheckedRows Select CStr(r.Cells("Codice").Value)).ToArray)
    End Function

    Private Sub SelezionaCodici(ByVal grd As GridEX, ByVal codici As String)
        Dim lista As New List(Of String)(From c In codici.Split(","c) Where c.Trim <> "" Select c.Trim.ToUpper)
        grd.RemoveFilters()
        For Each r As GridEXRow In grd.GetRows
            r.IsChecked = lista.Contains(CStr(r.Cells("Codice").Value).ToUpper)
        Next
    End Sub

    Private Sub AggiungiCodice(ByVal grd As GridEX, ByVal codice As String)
        For Each r As GridEXRow In grd.GetRows
            If String.Compare(CStr(r.Cells("Codice").Value), codice.Trim, True) = 0 Then
                r.IsChecked = True
                grd.MoveTo(r)
                Return
            End If
        Next
        frmMsgBox.MostraMessaggio("Codice " & codice & " non trovato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
    End Sub

    Private Sub grd_RowCheckStateChanged(ByVal sender As Object, ByVal e As RowCheckStateChangeEventArgs) Handles grdArticolo.RowCheckStateChanged, grdMarchio.RowCheckStateChanged, grdReparto.RowCheckStateChanged, grdGruppo.RowCheckStateChanged, grdFamiglia.RowCheckStateChanged, grdSesso.RowCheckStateChanged, grdEta.RowCheckStateChanged, grdTipologia.RowCheckStateChanged, grdTaglia.RowCheckStateChanged, grdColore.RowCheckStateChanged, grdModello.RowCheckStateChanged, grdFornitore.RowCheckStateChanged, grdStagione.RowCheckStateChanged, grdOrdine.RowCheckStateChanged, grdEscludiArticolo.RowCheckStateChanged, grdEscludiMarchio.RowCheckStateChanged, grdEscludiReparto.RowCheckStateChanged, grdEscludiGruppo.RowCheckStateChanged, grdEscludiFamiglia.RowCheckStateChanged, grdEscludiSesso.RowCheckStateChanged, grdEscludiEta.RowCheckStateChanged, grdEscludiTipologia.RowCheckStateChanged, grdEscludiTaglia.RowCheckStateChanged, grdEscludiColore.RowCheckStateChanged, grdEscludiModello.RowCheckStateChanged
        CType(sender, GridEX).Refresh()
    End Sub

    ''' <summary>Evidenzia selezioni: every grid shows its ticked codes first.</summary>
    Private Sub btnEvidenzia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvidenzia.Click
        For Each grd As GridEX In mFiltri.Values.Concat(mEsclusioni.Values)
            Dim tabella As DataTable = TryCast(grd.DataSource, DataTable)
            If tabella Is Nothing Then Continue For
            Dim codici As String = CodiciSelezionati(grd)
            Dim lista As New List(Of String)(codici.Split(","c))
            Dim ordinata As DataTable = tabella.Clone
            For Each r As DataRow In (From x As DataRow In tabella.Rows Order By If(lista.Contains(CStr(x("Codice"))), 0, 1))
                ordinata.ImportRow(r)
            Next
            grd.DataSource = ordinata
            SelezionaCodici(grd, codici)
        Next
    End Sub
#End Region

#Region " Codici da barcode o da file "
    ' A barcode read into the box ticks its article; a code that is no barcode is taken as the article code.
    Private Sub txtFiltroBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFiltroBarcode.KeyDown, txtEslusioneBarcode.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim txt As Janus.Windows.GridEX.EditControls.EditBox = CType(sender, Janus.Windows.GridEX.EditControls.EditBox)
        If txt.Text.Trim = "" Then Exit Sub
        Dim codice As String = txt.Text.Trim
        Try
            Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT Articolo.Articolo FROM Barcode INNER JOIN Articolo ON Barcode.IDArticolo = Articolo.IDArticolo WHERE Barcode.Barcode = @Barcode", SQLDatabase.getDefaultOpenConnection)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Barcode", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters("@Barcode").Value = codice
            Dim articolo As Object = cmd.ExecuteScalar
            If articolo IsNot Nothing AndAlso articolo IsNot DBNull.Value Then codice = articolo.ToString
        Catch ex As Exception
            MyLog.SystemError("frmFiltroGenerale", "Errore nella lettura del barcode " & codice, ex)
        End Try
        AggiungiCodice(If(sender Is txtFiltroBarcode, grdArticolo, grdEscludiArticolo), codice)
        txt.Text = ""
        e.Handled = True
    End Sub

    Private Sub btnArticoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArticoli.Click
        CaricaCodiciDaFile(grdArticolo)
    End Sub

    Private Sub cmdFamiglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFamiglia.Click
        CaricaCodiciDaFile(grdFamiglia)
    End Sub

    ''' <summary>Ticks the codes listed in a text file (one a line, or separated by commas or semicolons).</summary>
    Private Sub CaricaCodiciDaFile(ByVal grd As GridEX)
        If fdElencoCodici.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        Try
            Dim codici As New List(Of String)(CodiciSelezionati(grd).Split(","c))
            codici.AddRange(IO.File.ReadAllText(fdElencoCodici.FileName).Split(New Char() {","c, ";"c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries))
            SelezionaCodici(grd, String.Join(",", codici.ToArray))
        Catch ex As Exception
            MyLog.SystemError("frmFiltroGenerale", "Errore nella lettura del file " & fdElencoCodici.FileName, ex)
            frmMsgBox.MostraMessaggio("Errore nella lettura del file." & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub
#End Region

#Region " Lettura e scrittura su Stampe.xml "
    ''' <summary>Ticks the codes of filter Nome: its include keys into the grids of the tab chosen.</summary>
    Private Sub LeggiFiltro(ByVal Nome As String, ByVal ComeFiltro As Boolean, ByVal ConEsclusioni As Boolean)
        Dim xml As New XMLFileConfig(FileStampe)
        Dim sezione As String = PREFISSO_SEZIONE & Nome
        If ComeFiltro Then
            For Each campo As KeyValuePair(Of String, GridEX) In mFiltri
                SelezionaCodici(campo.Value, xml.GetNodeDefault(sezione, campo.Key, ""))
            Next
            Dim stagioni As String = xml.GetNodeDefault(sezione, "Stagione", "")
            For Each chk As KeyValuePair(Of String, Janus.Windows.EditControls.UICheckBox) In mStagioni
                chk.Value.Checked = Array.IndexOf(stagioni.Split(","c), chk.Key) >= 0
            Next
            Select Case xml.GetNodeDefault(sezione, "Continuativi", "Includi")
                Case "Escludi" : chkEscludiNellaStampa.Checked = True
                Case "Solo" : chkSoloContinuativi.Checked = True
                Case Else : chkIncludiNellaStampa.Checked = True
            End Select
            chkSoloCCStagionali.Checked = xml.GetNodeDefault(sezione, "SoloStagioniAnagrafica", "False").ToLower = "true"
        Else
            ' A rule loaded as exclusion: its included codes become the codes to leave out.
            For Each campo As KeyValuePair(Of String, GridEX) In mEsclusioni
                SelezionaCodici(campo.Value, xml.GetNodeDefault(sezione, campo.Key, ""))
            Next
            chkAttivaEsclusioni.Checked = True
        End If
        If ConEsclusioni Then
            For Each campo As KeyValuePair(Of String, GridEX) In mEsclusioni
                SelezionaCodici(campo.Value, xml.GetNodeDefault(sezione, "Escludi" & campo.Key, ""))
            Next
            chkAttivaEsclusioni.Checked = xml.GetNodeDefault(sezione, "AttivaEsclusioni", "False").ToLower = "true"
        End If
    End Sub

    Private Sub SalvaFiltro(ByVal Nome As String)
        Dim xml As New XMLFileConfig(FileStampe)
        Dim sezione As String = PREFISSO_SEZIONE & Nome
        For Each campo As KeyValuePair(Of String, GridEX) In mFiltri
            xml.SetNodeValue(sezione, campo.Key, CodiciSelezionati(campo.Value))
        Next
        For Each campo As KeyValuePair(Of String, GridEX) In mEsclusioni
            xml.SetNodeValue(sezione, "Escludi" & campo.Key, CodiciSelezionati(campo.Value))
        Next
        xml.SetNodeValue(sezione, "AttivaEsclusioni", chkAttivaEsclusioni.Checked.ToString)
        xml.SetNodeValue(sezione, "Stagione", String.Join(",", (From c In mStagioni Where c.Value.Checked Select c.Key).ToArray))
        xml.SetNodeValue(sezione, "Continuativi", If(chkEscludiNellaStampa.Checked, "Escludi", If(chkSoloContinuativi.Checked, "Solo", "Includi")))
        xml.SetNodeValue(sezione, "SoloStagioniAnagrafica", chkSoloCCStagionali.Checked.ToString)
    End Sub

    ''' <summary>Gestione Filtri lists the named filters: every section filtro&lt;Nome&gt; but the standard one.</summary>
    Private Sub CaricaElencoFiltri()
        Dim doc As New XmlDocument
        doc.Load(FileStampe)
        Dim t As New DataTable
        t.Columns.Add("Filtro", GetType(String))
        For Each n As XmlNode In doc.SelectNodes("configuration/*")
            If n.Name.StartsWith(PREFISSO_SEZIONE) AndAlso n.Name <> PREFISSO_SEZIONE & FILTRO_STANDARD Then t.Rows.Add(n.Name.Substring(PREFISSO_SEZIONE.Length))
        Next
        grdFiltro.DataSource = t
    End Sub

    Private Function FiltroSelezionato() As String
        If grdFiltro.CurrentRow Is Nothing OrElse grdFiltro.CurrentRow.RowType <> RowType.Record Then
            frmMsgBox.MostraMessaggio("Selezionare un filtro.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return Nothing
        End If
        Return CStr(grdFiltro.CurrentRow.Cells("Filtro").Value)
    End Function

    Private Sub btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConferma.Click
        Try
            SalvaFiltro(FILTRO_STANDARD)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MyLog.SystemError("frmFiltroGenerale", "Errore nel salvataggio del filtro su Stampe.xml", ex)
            frmMsgBox.MostraMessaggio("Errore nel salvataggio del filtro." & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdRegistraFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegistraFiltro.Click
        Dim nome As String = InputBox("Nome del filtro da registrare:", "Registra selezioni").Trim.Replace(" ", "_")
        If nome = "" Then Exit Sub
        Try
            XmlConvert.VerifyName(PREFISSO_SEZIONE & nome)
            If nome = FILTRO_STANDARD Then Throw New ArgumentException("Il nome " & FILTRO_STANDARD & " è riservato.")
            SalvaFiltro(nome)
            CaricaElencoFiltri()
        Catch ex As Exception
            MyLog.SystemError("frmFiltroGenerale", "Errore nella registrazione del filtro " & nome, ex)
            frmMsgBox.MostraMessaggio("Impossibile registrare il filtro " & nome & "." & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    Private Sub cmdEliminaFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminaFiltro.Click
        Dim nome As String = FiltroSelezionato()
        If nome Is Nothing Then Exit Sub
        If Not frmMsgBox.MostraMessaggio("Eliminare il filtro " & nome & "?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then Exit Sub
        Try
            Dim doc As New XmlDocument
            doc.Load(FileStampe)
            Dim n As XmlNode = doc.SelectSingleNode("configuration/" & PREFISSO_SEZIONE & nome)
            If n IsNot Nothing Then
                n.ParentNode.RemoveChild(n)
                doc.Save(FileStampe)
            End If
            CaricaElencoFiltri()
        Catch ex As Exception
            MyLog.SystemError("frmFiltroGenerale", "Errore nell'eliminazione del filtro " & nome, ex)
        End Try
    End Sub

    Private Sub cmdImpostaFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImpostaFiltro.Click, cmdImpostaEsclusione.Click
        Dim nome As String = FiltroSelezionato()
        If nome Is Nothing Then Exit Sub
        Try
            LeggiFiltro(nome, sender Is cmdImpostaFiltro, False)
            UiTab1.SelectedTab = If(sender Is cmdImpostaFiltro, tabFiltro, tabEsclusione)
        Catch ex As Exception
            MyLog.SystemError("frmFiltroGenerale", "Errore nel caricamento del filtro " & nome, ex)
        End Try
    End Sub
#End Region

End Class
