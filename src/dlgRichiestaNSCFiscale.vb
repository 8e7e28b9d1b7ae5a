' Asks for the cash-register fiscal receipt number of one sale and writes it to the stored receipt
' whose id is passed to the constructor. The constructor keeps that receipt's date, shop and
' register, plus the number and origin split from its current fiscal number. OK checks the typed
' number and date against this state and calls controllaNumeroFiscale; only if that passes does it
' save the number and close with DialogResult OK. numeroScontrino returns the typed number
' formatted as a register-origin fiscal number.
Option Strict Off
Option Explicit On

Imports DorvoRio.Manager

Public Class dlgRichiestaNSCFiscale
    Inherits System.Windows.Forms.Form


    Private mID As Integer
    Private mData As Date
    Private mNegozio As String
    Private mCassa As Integer
    Private mNumero As Integer
    ''' <summary>
    ''' An empty origin marks a receipt without a usable fiscal number, and controllaNumeroFiscale
    ''' then accepts any number that is not taken.
    ''' </summary>
    Private mOrigine As String

    Public ReadOnly Property numeroScontrino As String
        Get
            ' CInt throws on an empty or non-numeric field, so read this only after the dialog
            ' closed with OK.
            Return ScontrinoManager.getNumeroFiscaleFormattato(CInt(Me.edNSCF.Text), ScontrinoManager.OrigineNumeroFiscale.CASSA)
        End Get
    End Property
#Region "Event Handlers"

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.edNSCF.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("Inserici il n. dello scontrino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.edNSCF.Focus() : Me.edNSCF.SelectAll() : Exit Sub
        End If
        If Me.ccData.IsNullDate Then
            frmMsgBox.MostraMessaggio("Inserisci la data dello scontrino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.ccData.Focus() : Exit Sub
        End If
        ' Only the date part of the stored receipt date is compared, so its time of day cannot
        ' cause a mismatch.
        If Me.ccData.Value <> mData.Date Then
            frmMsgBox.MostraMessaggio("La data inserita è diversa da quello dello scontrino selezionato dall'archivio.Seleziona lo scontrino corretto dall'archivio scontrini.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.btnAnnulla.Focus() : Exit Sub
        End If

        If controllaNumeroFiscale() Then
            ' The save happens before the dialog closes, so a caller that gets OK finds the number
            ' already stored.
            ScontrinoManager.impostaNumeroScontrinoCassa(mID, CInt(Me.edNSCF.Text))
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            Me.edNSCF.Focus() : Me.edNSCF.SelectAll()
        End If
    End Sub

#End Region

    Public Sub New(ByVal idSc As Integer, _
                ByVal data As Date, ByVal negozio As String, ByVal cassa As Integer, ByVal numScFiscale As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mID = idSc
        mNegozio = negozio
        mData = data
        mCassa = cassa

        ' The existing fiscal number is split once here, and its parts are reused on every OK
        ' click.
        mNumero = ScontrinoManager.getSoloNumeroDaNumeroFiscale(numScFiscale)
        mOrigine = ScontrinoManager.getOrigineNumeroFiscale(numScFiscale)
    End Sub


    Private Function controllaNumeroFiscale() As Boolean
        Dim idScontrino As Integer
        Dim numeroFiscale As Integer

        numeroFiscale = CInt(Me.edNSCF.Text)
        ' For example, with mNumero 45 and an origin set, typing 45 passes with no lookup. Typing
        ' 46 searches for register number 46 in the same shop, date and register.
        If numeroFiscale <> mNumero OrElse mOrigine = "" Then
            idScontrino = ScontrinoManager.getIDScontrinoDaNumeroCassa(mNegozio, mData, mCassa, numeroFiscale, _
                                                                       ScontrinoManager.OrigineNumeroFiscale.CASSA)
            ' No match, or a match on this same receipt, passes; a match on any other receipt is
            ' refused.
            If idScontrino > 0 AndAlso idScontrino <> mID Then
                frmMsgBox.MostraMessaggio("Hai inserito uno scontrino esistente e diverso da quello che stai fatturando!" & vbCrLf & vbCr & _
                                "Seleziona lo scontrino corretto dall'archivio scontrini.", _
                                frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Return False
            End If
            ' Replacing an existing number needs two Yes/No answers, both defaulting to No, and
            ' the second answer is the result.
            If mOrigine <> "" Then
                If frmMsgBox.MostraMessaggio("ATTENZIONE: lo scontrino selezionato per la fattura è il numero " & mNumero & "." & vbCrLf & _
                               "Sei proprio sicura di voler fatturare uno scontrino diverso?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    Return frmMsgBox.MostraMessaggio("Sei proprio sicura di voler sostituire il numero dello " & _
                        " scontrino fiscale  originario n." & mNumero & " con il numero da te inserito n." & Me.edNSCF.Text & "?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing)
                Else
                    Return False
                End If
            Else
                Return True
            End If


        Else
            Return True
        End If

    End Function

    Private Sub dlgRichiestaNSCFiscale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub dlgRichiestaNSCFiscale_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.edNSCF.Focus() : Me.edNSCF.SelectAll()
    End Sub

    Private Sub edNSCF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edNSCF.KeyPress
        ' Blocks every typed character except digits, backspace (8) and delete (127).
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 127 Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

End Class
