' Creates a new fidelity card or edits an existing one through PromozioniManager. The constructor
' records where the card is written and whether it is new. The load step binds the circuit list,
' fills the boxes and locks code and circuit for an existing card. Salva validates the input,
' writes the card, then reads it back into Fidelity. The Server flag becomes the sync state
' "SERVER" or "NEW" that every write carries.
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Card editor: a new fidelity card of a circuit with its holder, or the holder data of an
''' existing card. After OK, Fidelity is the card as saved.
''' </summary>
Public Class frmFidelity

    Private mServer As Boolean
    Private mNuova As Boolean
    Private mCard As PromozioniManager.Fidelity
    Private mFidelity As PromozioniManager.Fidelity = Nothing

    Public ReadOnly Property Fidelity() As PromozioniManager.Fidelity
        Get
            Return mFidelity
        End Get
    End Property

    ''' <summary>
    ''' Server tells where the card is written (head office or shop, for its sync state). With
    ''' Nuova the card is created, otherwise Card is updated; Card also fills the boxes.
    ''' </summary>
    Public Sub New(ByVal Server As Boolean, ByVal Nuova As Boolean, Optional ByVal Card As PromozioniManager.Fidelity = Nothing)
        InitializeComponent()
        mServer = Server
        ' A missing Card forces a new card even when Nuova is False, so Salva never reads the
        ' fields of a null card.
        mNuova = Nuova OrElse Card Is Nothing
        mCard = Card
    End Sub

    Private Sub frmFidelity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' The circuits come from the CIRCUITOFIDELITY values; binding ValueMember to Codice lets
        ' SelectedValue take and return a circuit code.
        Dim circuiti As List(Of DesvarManager.DesVar) = New DesvarManager().leggi("CIRCUITOFIDELITY", "")
        cmbCircuito.DisplayMember = "Descrizione"
        cmbCircuito.ValueMember = "Codice"
        cmbCircuito.DataSource = circuiti

        If mCard IsNot Nothing Then
            edCodice.Text = mCard.Codice
            cmbCircuito.SelectedValue = mCard.Circuito
            edRagioneSociale.Text = mCard.RagioneSociale
            edTelefono.Text = mCard.Telefono
            edCellulare.Text = mCard.Cellulare
            edEmail.Text = mCard.EMail
            edNote.Text = mCard.Note
        Else
            ' A new card starts on the shop circuit.
            cmbCircuito.SelectedValue = PromozioniManager.circuitoPromo.NEGOZIO.ToString
        End If
        ' An existing card keeps its code and circuit.
        edCodice.ReadOnly = Not mNuova
        cmbCircuito.Enabled = mNuova
        Me.Text = If(mNuova, "NUOVA CARD", "MODIFICA CARD")
    End Sub

    Private Sub Salva()
        ' With no circuit selected this is an empty string, which the check below refuses together
        ' with an empty code.
        Dim circuito As String = If(cmbCircuito.SelectedValue Is Nothing, "", cmbCircuito.SelectedValue.ToString)
        If edCodice.Text.Trim = "" OrElse circuito = "" Then
            frmMsgBox.MostraMessaggio("Inserisci il codice della carta e il circuito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        If edRagioneSociale.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("Inserisci la ragione sociale.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            edRagioneSociale.Select()
            Return
        End If

        Dim sync As String = If(mServer, "SERVER", "NEW")
        Try
            If mNuova Then
                ' A new card is created enabled; the fields the form does not show are passed as
                ' empty strings or Nothing.
                PromozioniManager.creaFidelity(edCodice.Text.Trim, circuito, PromozioniManager.statoFidelity.ABILITATA, Nothing, edRagioneSociale.Text, "", "", "", "", "", _
                                               edTelefono.Text, edCellulare.Text, edEmail.Text, Nothing, "", edNote.Text, Nothing, sync)
            Else
                ' Every field the form does not edit is sent back unchanged from the loaded card,
                ' so only holder name, phones, e-mail and note change.
                PromozioniManager.aggiornaFidelity(mCard.Codice, mCard.Circuito, mCard.Stato, mCard.IDCliente, edRagioneSociale.Text, mCard.Indirizzo, mCard.Citta, mCard.Provincia, _
                                                   mCard.CAP, mCard.Paese, edTelefono.Text, edCellulare.Text, edEmail.Text, mCard.Nascita, mCard.Sesso, edNote.Text, mCard.FineValidita, sync)
            End If
            ' The card is read back by code and circuit: the typed ones for a new card, the card's
            ' own for an existing one. Fidelity then holds what was stored.
            mFidelity = PromozioniManager.getFidelity(If(mNuova, edCodice.Text.Trim, mCard.Codice), If(mNuova, circuito, mCard.Circuito))
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch exEsiste As PromozioniManager.FidelityEsistente_Exception
            ' A card with the same code already exists; its message is shown as it is and the form
            ' stays open for another code.
            frmMsgBox.MostraMessaggio(exEsiste.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Catch ex As Exception
            MyLog.SystemError("frmFidelity", "Errore nel salvataggio della carta " & edCodice.Text, ex)
            frmMsgBox.MostraMessaggio("Errore nel salvataggio della carta: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Salva()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
