' A dialog lets the user review and set a new applied price for each article in a list before
' handing the result back. The constructor binds the list to the grid and can first load each
' item's latest updated price. Load seeds every row's new price and discount. Applica sets a
' percentage discount on all rows, and editing a new price copies it to every row of the same
' article. OK builds the return list read through ListaEtichette, and blnAggiornamentoInCorso
' keeps the cell-updated handler quiet while code writes cells.
Imports DorvoRio.Manager
Imports System.Data.SqlClient
Imports DorvoRio.fendalia.common
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager.ModificaPrezziManager

Public Class dlgModificaPrezzi
    Dim strSql As String
    Dim blnChiudiEditing As Boolean
    Dim myTipologia As TipoDocumento
    Private lstElementi As List(Of NuovoArticoloModifica)
    Private lstElementiReturn As List(Of NuovoArticoloModifica)
    ''' <summary>
    ''' True while code is writing grid cells, so AggiornaPrezzoOriginaleperCodice ignores those
    ''' updates; without it, copying a price to sibling rows would start the propagation again.
    ''' </summary>
    Private blnAggiornamentoInCorso As Boolean

    Private blnStampaEtichette As Boolean
    Public Enum TipoDocumento
        PL
        ORD
        IMP
    End Enum
    ''' <summary>
    ''' Holds Nothing until OK is clicked; after a click that ends with Abort it holds only the rows
    ''' whose new price was nonzero.
    ''' </summary>
    Public Function ListaEtichette() As List(Of NuovoArticoloModifica)
        Return lstElementiReturn
    End Function
    Public Sub New(ByVal Elementi As List(Of NuovoArticoloModifica), blnCaricaPrezziAggiornati As Boolean)
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()


        ' Aggiunge le informazioni di inizializzazione dopo la chiamata a InitializeComponent().
        lstElementi = Elementi
        ' Items with an empty IDArticolo keep whatever PrezzoAggiornato they already had.
        If blnCaricaPrezziAggiornati Then
            Dim myDB As New ModificaPrezziManager
            Dim myCount As Integer
            For myCount = 0 To lstElementi.Count - 1
                Dim ID As String = lstElementi.Item(myCount).IDArticolo
                If ID <> "" Then
                    lstElementi.Item(myCount).PrezzoAggiornato = myDB.GetUltimoPrezzoAggiornato(ID)
                End If
            Next
        End If


        grdEtichette.DataSource = lstElementi

    End Sub
    ''' <summary>
    ''' With no Case Else, a value outside the three members makes the function return Nothing.
    ''' </summary>
    Private Function TipoDocumento2String(ByVal appTip As TipoDocumento) As String
        Select Case appTip
            Case TipoDocumento.ORD
                Return "ORD"
            Case TipoDocumento.PL
                Return "PL"
            Case TipoDocumento.IMP
                Return "IMP"
        End Select
    End Function


    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Dim myDB As New ModificaPrezziManager
        Dim myArt As NuovoArticoloModifica

        lstElementiReturn = New List(Of NuovoArticoloModifica)

        Dim blnControllo As Boolean = False
        For Each row As GridEXRow In grdEtichette.GetDataRows

            ' A zero new price flags the list as incomplete and skips the row, but the loop
            ' carries on so every row is still checked.
            If CDec(row.Cells("PrezzoApplicato_Nuovo").Value) = 0 Then
                blnControllo = True
            Else
                ' A fresh object is built from the grid cells, and its PrezzoAggiornato takes the
                ' edited new price rather than the value loaded in the constructor.
                myArt = New NuovoArticoloModifica(row.Cells("Articolo").Value, row.Cells("Taglia").Value, _
                                                  row.Cells("Colore").Value, row.Cells("Anno").Value, _
                                                  row.Cells("Stagione").Value, row.Cells("PrezzoOriginale").Value, row.Cells("Sconto").Value)
                myArt.PrezzoAggiornato = row.Cells("PrezzoApplicato_Nuovo").Value
                lstElementiReturn.Add(myArt)
            End If

        Next

        If blnControllo Then
            ' The caller gets Abort instead of OK, then the warning about missing prices is shown.
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            frmMsgBox.MostraMessaggio("Attenzione! mancano alcuni prezzi alla lista", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub dlgStampaEtichette_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.DtEtichetteInStampaTableAdapter.Fill(Me.DsEtichetteDiStampa.dtEtichetteInStampa)

        Dim myDB As New ModificaPrezziManager

        blnAggiornamentoInCorso = True

        For Each row As GridEXRow In grdEtichette.GetDataRows
            Dim n As Integer = 0

            row.BeginEdit()
            Try
                ' Example: PrezzoApplicato 0 and PrezzoOriginale 50 give a new price of 50, while
                ' PrezzoApplicato 40 is kept as 40.
                row.Cells("PrezzoApplicato_Nuovo").Value = row.Cells("PrezzoApplicato").Value
                If CDec(row.Cells("PrezzoApplicato_Nuovo").Value) = 0 Then
                    row.Cells("PrezzoApplicato_Nuovo").Value = row.Cells("PrezzoOriginale").Value
                End If
                ' The discount is worked out from PrezzoApplicato and PrezzoOriginale, not from
                ' the seeded new price.
                row.Cells("Sconto").Value = getValoreSconto(row.Cells("PrezzoApplicato").Value, _
                                                            row.Cells("PrezzoOriginale").Value)
            Catch ex As Exception
                MyLog.SystemError("dlgModificaPrezzi", "Errore nell'impostazione del prezzo nuovo applicato", ex)
            End Try
            row.EndEdit()

        Next
        grdEtichette.Refresh()
        blnAggiornamentoInCorso = False
    End Sub


    Private Sub btnApplica_Click(sender As System.Object, e As System.EventArgs) Handles btnApplica.Click
        blnAggiornamentoInCorso = True
        For Each row As GridEXRow In grdEtichette.GetDataRows
            row.BeginEdit()
            ' Rows with a zero original price keep their values. The percentage text must convert
            ' to an integer, so "10" works but empty text throws.
            If CDec(row.Cells("PrezzoOriginale").Value) <> 0 Then
                row.Cells("Sconto").Value = CInt(txtPercentuale.Text)
                Dim prz As Decimal = row.Cells("PrezzoOriginale").Value
                row.Cells("PrezzoApplicato_Nuovo").Value = getValorePrezzoApprossimato(prz, CInt(txtPercentuale.Text))
            End If
            row.EndEdit()
        Next
        blnAggiornamentoInCorso = False

    End Sub


    Private Sub grdEtichette_CellUpdated(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdEtichette.CellUpdated
        Call AggiornaPrezzoOriginaleperCodice(e.Column)
    End Sub

    Private Sub AggiornaPrezzoOriginaleperCodice(ByRef colonna As Janus.Windows.GridEX.GridEXColumn)

        If blnAggiornamentoInCorso = True Then Exit Sub

        If colonna.Key.ToUpper = "PREZZOAPPLICATO_NUOVO" Then

            blnAggiornamentoInCorso = True

            ' The value is read from the grid's current row, so the edited cell is taken to be in
            ' that row.
            Dim myPrezzo As Decimal = grdEtichette.GetRow.Cells(colonna.Index).Value
            Dim myArt As String = grdEtichette.GetRow.Cells("Articolo").Value


            For Each gridRow As Janus.Windows.GridEX.GridEXRow In grdEtichette.GetDataRows
                ' Example: setting article A to 30 in one row writes 30 to every row whose
                ' Articolo is A, including the edited row, and leaves other articles unchanged.
                If CStr(gridRow.Cells("Articolo").Value) = myArt Then
                    gridRow.BeginEdit()
                    gridRow.Cells("PrezzoApplicato_Nuovo").Value = myPrezzo
                    gridRow.EndEdit()
                End If
            Next
            blnAggiornamentoInCorso = False
        End If


    End Sub


End Class
