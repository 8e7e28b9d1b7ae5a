' Shows the operators of the current shop in a grid and lets the user add one, delete one, or set
' or clear the default operator through command-bar keys. The shop ID and the manager object are
' set once in the constructor. Every change reloads the grid from the manager. A grid format
' condition paints yellow the row whose ID equals OperatorePredefinito.
Imports DorvoRio.Manager.CFGManager
Imports DorvoRio.Manager

Public Class viewOperatori

#Region " Campi della classe "
    Private NGMng As NegoziManager
    Private IDNegozio As String
#End Region

#Region " Metodi privati classe "

    ''' <summary>
    ''' Binds the manager's current operator list for the shop to the grid; any error is logged
    ''' only, so the grid keeps its previous contents.
    ''' </summary>
    Private Sub CaricaOperatori()
        Try
            Dim m_operatori As Generic.List(Of NegoziManager.Operatore)
            m_operatori = NGMng.ListaOperatoriNegozio(IDNegozio)
            grdOperatori.DataSource = m_operatori
            ' Clears only the local reference; the grid still holds the list as its data source.
            m_operatori = Nothing
            grdOperatori.Refresh()
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewOperatori", "Errore in CaricaOperatori", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog is modal and owned by the main form; the grid reloads only when the dialog
    ''' returns OK, so a cancelled dialog leaves the grid as it was.
    ''' </summary>
    Private Sub AggiungiOperatore()
        Using frm As New frmNuovoOperatore(IDNegozio)
            frm.ShowDialog(frmDorvoRio)
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                CaricaOperatori()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes the selected operator, and resets the default to 0 if that
    ''' operator was the default.
    ''' </summary>
    Private Sub CancellaOperatore()
        Try
            If grdOperatori.GetRow Is Nothing Then
                frmMsgBox.MostraMessaggio("Nessun Operatore selezionato", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            If frmMsgBox.MostraMessaggio("Sei veramente sicuro di voler cancellare l'Operatore '" & grdOperatori.GetValue("Nome").ToString & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
                NGMng.cancellaOperatore(IDNegozio, CInt(grdOperatori.GetValue("ID")))

                'Controllo se l'operatore che sto cancellando è quello predefinito
                If OperatorePredefinito = CInt(grdOperatori.GetValue("ID")) Then
                    OperatorePredefinito = 0
                End If

                CaricaOperatori()
            End If

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewOperatore", "Errore in cancellazione operatore", ex)
            frmMsgBox.MostraMessaggio("Errore nella cancellazione dell'operatore.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the default: if the selected row already is the default it is cleared to 0,
    ''' otherwise its ID becomes the default. For example, with default 5, selecting ID 5 clears it,
    ''' while selecting ID 7 sets 7 and moves the highlight to row 7.
    ''' </summary>
    Private Sub ImpostaPredefinito()
        Try

            If grdOperatori.GetRow Is Nothing Then
                frmMsgBox.MostraMessaggio("Nessun Operatore selezionato", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            If OperatorePredefinito = CInt(grdOperatori.GetValue("ID")) Then
                If frmMsgBox.MostraMessaggio("Sei veramente sicuro di voler rimuovere l'Operatore '" & grdOperatori.GetValue("Nome").ToString & "' come predefinito?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
                    OperatorePredefinito = 0
                    CaricaOperatori()
                    ' With no default, no row should be highlighted, so every condition is
                    ' removed.
                    grdOperatori.RootTable.FormatConditions.Clear()
                End If
            Else
                If frmMsgBox.MostraMessaggio("Sei veramente sicuro di voler impostare l'Operatore '" & grdOperatori.GetValue("Nome").ToString & "' come predefinito?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then

                    OperatorePredefinito = CInt(grdOperatori.GetValue("ID"))
                    CaricaOperatori()

                    ' The condition holds the value it was built with, so the old one is removed
                    ' and a new one is built from the new default ID.
                    grdOperatori.RootTable.FormatConditions.Clear()
                    Dim fcoperatoreDefault As New Janus.Windows.GridEX.GridEXFormatCondition(grdOperatori.RootTable.Columns("ID"), Janus.Windows.GridEX.ConditionOperator.Equal, OperatorePredefinito)
                    fcoperatoreDefault.FormatStyle.BackColor = Color.Yellow
                    grdOperatori.RootTable.FormatConditions.Add(fcoperatoreDefault)
                End If
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewOperatore", "Errore in impostazione operatore predefinito", ex)
            frmMsgBox.MostraMessaggio("Errore nella cancellazione dell'operatore predefinito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

#End Region

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        IDNegozio = Manager.CFGManager.IDNegozio
        NGMng = New NegoziManager
    End Sub

    Private Sub viewOperatori_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Built from the default value at load time; ImpostaPredefinito replaces it when the
        ' default changes.
        Dim fcoperatoreDefault As New Janus.Windows.GridEX.GridEXFormatCondition(grdOperatori.RootTable.Columns("ID"), Janus.Windows.GridEX.ConditionOperator.Equal, OperatorePredefinito)
        fcoperatoreDefault.FormatStyle.BackColor = Color.Yellow
        grdOperatori.RootTable.FormatConditions.Add(fcoperatoreDefault)

        CaricaOperatori()

    End Sub

    '----------------------- Gestore dei comandi --------------------------------
#Region " Gestore dei commandi "

    Private Sub Esci()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub


    ''' <summary>
    ''' Dispatches by command key; a key not listed here does nothing.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Dim comando As String = e.Command.Key
        Select Case comando
            Case "Esci"
                Esci()
            Case "Cancella"
                CancellaOperatore()
            Case "Nuovo"
                AggiungiOperatore()
            Case "Predefinito"
                ImpostaPredefinito()
        End Select
    End Sub

#End Region
End Class
