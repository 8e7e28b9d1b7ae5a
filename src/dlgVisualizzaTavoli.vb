''' <summary>
''' Shows the open tables as ctrTavolo controls inside pnlLocale, loading them from up to 21
''' TestataNN.csv header files when the dialog is built. Dragging one of the three palette labels
''' onto the panel creates a new table in the first free slot and closes the dialog. Dragging an
''' existing table moves it and saves its new position without closing. Every placement goes through
''' PosizionaTavolo, which snaps the control to a grid and searches for a cell no other control
''' occupies, then saves the header. Callers read Risultato and TavoloScelto once the dialog
''' returns; ScegliTavolo sets both and closes it.
''' </summary>
Public Class dlgVisualizzaTavoli
    Private dragLeft As Integer
    Private dragTop As Integer
    ''' <summary>
    ''' Set only by ScegliTavolo; otherwise it stays 0.
    ''' </summary>
    Private mTavoloScelto As Integer
    ''' <summary>
    ''' Chiusura is the enum's zero value, so Risultato reports it unless a new-table drop or
    ''' ScegliTavolo sets something else.
    ''' </summary>
    Private mRisultato As RisultatoSceltaTavoli
    Public ReadOnly Property TavoloScelto() As Integer
        Get
            Return Me.mTavoloScelto
        End Get
    End Property
    Public ReadOnly Property Risultato() As RisultatoSceltaTavoli
        Get
            Return Me.mRisultato
        End Get
    End Property
    Public Enum RisultatoSceltaTavoli
        Chiusura
        NuovoTavolo
        CambioTavolo
    End Enum

    ''' <summary>
    ''' Starts a drag whose payload is the label itself with the Copy effect; DragEnter accepts
    ''' Label data, and DragDrop reads the label's Tag to choose the kind of table.
    ''' </summary>
    Private Sub lblDrag_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblBanco.MouseDown
        Me.dragLeft = Me.lblBanco.Top
        Me.dragTop = Me.lblBanco.Left
        Me.lblBanco.Visible = True
        Me.lblBanco.DoDragDrop(Me.lblBanco, DragDropEffects.Copy)
    End Sub

    Private Sub pnlLocale_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnlLocale.DragDrop
        ' Returns Nothing when the payload is a ctrTavolo being moved, which sends control to the
        ' Else branch.
        Dim lbl As Label = CType(e.Data.GetData(GetType(Label)), Label) 'prende l'oggetto dal data
        ' Checked before both branches, so on a SERVER instance moves are refused too: the message
        ' is shown, then the exception leaves the handler.
        If DorvoRio.Manager.CFGManager.IDNegozio = "SERVER" Then
            frmMsgBox.MostraMessaggio("ERRORE! non è possibile attivare i tavoli per un'istanza SERVER!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Throw New Exception("ERRORE! non è possibile attivare i tavoli per un'istanza SERVER!")
        End If
        If Not lbl Is Nothing Then 'se mi sono stati passati i dati di una ctr nuova
            Dim prefisso As String = ""
            Dim iTipoConto As Integer
            ' Tags "0", "1" and "2" pick both the title prefix and the image index; any other tag
            ' gives "Varie" and image index 3.
            Select Case lbl.Tag.ToString
                Case "0"
                    prefisso = "Banco"
                    iTipoConto = 0
                Case "1"
                    prefisso = "Tavolo"
                    iTipoConto = 1
                Case "2"
                    prefisso = "Conto"
                    iTipoConto = 2
                Case Else
                    prefisso = "Varie"
                    iTipoConto = 3
            End Select

            ' Cursor.Position is in screen coordinates; PointToClient makes it relative to the
            ' panel, so the new control appears under the pointer before snapping.
            Dim posizione As Point = pnlLocale.PointToClient(Cursor.Position)
            posizione.X = posizione.X
            posizione.Y = posizione.Y
            ' The suggested title is the prefix plus the current time, e.g. "Tavolo delle
            ' 14:05:09"; cancelling the InputBox yields an empty title.
            Dim titolo As String = InputBox("Inserire il titolo del " & prefisso & ":", "Titolo", prefisso & " delle " & Date.Now.ToString("HH:mm:ss"))
            Dim tavolo As ctrTavolo
            ' A result of -1 means all 21 header files exist, so no table is created.
            Dim primoTavoloLibero As Integer = getPrimoTavoloIDLibero()
            If primoTavoloLibero < 0 Then
                frmMsgBox.MostraMessaggio("ERRORE! non ci sono tavoli liberi!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If
            tavolo = New ctrTavolo(Me.ImageList1.Images(iTipoConto), titolo, primoTavoloLibero)
            tavolo.Left = posizione.X
            tavolo.Top = posizione.Y
            pnlLocale.Controls.Add(tavolo)
            ' The record first stores the raw drop point; saving at once writes the slot's file
            ' and claims the slot, and PosizionaTavolo then overwrites Posizione with the free
            ' cell and saves again.
            tavolo.Tavolo = New frmDorvoRio.TavoloAperto("", titolo, Manager.CFGManager.IDNegozio, Date.Now, posizione, lbl.Tag.ToString)
            tavolo.Tavolo.SalvaTestata(primoTavoloLibero)
            mRisultato = RisultatoSceltaTavoli.NuovoTavolo
            PosizionaTavolo(tavolo)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else 'se ho ricevuto una ctr vuol dire che è stata spostata in un'altra posizione
            ' Moves keep the dialog open and reuse the control's Iesimo slot, so the same header
            ' file is rewritten.
            Dim tav As ctrTavolo = CType(e.Data.GetData(GetType(ctrTavolo)), ctrTavolo)
            tav.Left = Me.pnlLocale.PointToClient(MousePosition).X
            tav.Top = Me.pnlLocale.PointToClient(MousePosition).Y
            tav.Tavolo.Posizione = New Point(tav.Left, tav.Top)
            PosizionaTavolo(tav)
            ' PosizionaTavolo saves only when it finds a cell, so this save also persists the raw
            ' pointer position when no free cell exists.
            tav.Tavolo.SalvaTestata(tav.Iesimo)
        End If
    End Sub

    Private Sub pnlLocale_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlLocale.DragLeave

    End Sub

    ''' <summary>
    ''' Label data means a new table (Copy), ctrTavolo data means a move (Move); anything else gets
    ''' None, so DragDrop does not fire for it.
    ''' </summary>
    Private Sub pnlLocale_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnlLocale.DragEnter
        If e.Data.GetDataPresent(GetType(Label)) Then
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(GetType(ctrTavolo)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the lblBanco handler: the label is the drag payload, and its Tag selects the
    ''' kind of table.
    ''' </summary>
    Private Sub lblTavolo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTavolo.MouseDown
        Me.lblTavolo.Visible = True
        Me.lblTavolo.DoDragDrop(Me.lblTavolo, DragDropEffects.Copy)
    End Sub

    Private Sub lblSpesa_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblSpesa.MouseDown
        Me.lblSpesa.Visible = True
        Me.lblSpesa.DoDragDrop(Me.lblSpesa, DragDropEffects.Copy)
    End Sub

    Private Sub pnlLocale_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlLocale.MouseMove

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The list is indexed by slot number, so index i matches TestataNN.csv; missing slots hold
        ' Nothing to keep that alignment for the second loop.
        Dim tavoli As List(Of frmDorvoRio.TavoloAperto) = New List(Of frmDorvoRio.TavoloAperto)
        For i As Integer = 0 To 20
            Dim pathTestata As String = IO.Path.Combine(Manager.CFGManager.ScontriniPathTavoli, "Testata" + i.ToString("00") + ".csv")
            If IO.File.Exists(pathTestata) Then
                ' The whole file text goes to the TavoloAperto constructor, which builds the
                ' record from it.
                tavoli.Add(New frmDorvoRio.TavoloAperto(IO.File.ReadAllText(pathTestata)))
            Else
                tavoli.Add(Nothing)
            End If
        Next
        For i As Integer = 0 To 20
            If Not tavoli(i) Is Nothing Then
                Dim l As frmDorvoRio.TavoloAperto = tavoli(i)
                Dim prefisso As String = ""
                Dim iTipoConto As Integer
                Select Case l.TipoConto
                    Case "0"
                        prefisso = "Banco"
                        iTipoConto = 0
                    Case "1"
                        prefisso = "Tavolo"
                        iTipoConto = 1
                    Case "2"
                        prefisso = "Conto"
                        iTipoConto = 2
                    Case Else
                        prefisso = "Varie"
                        ' Unknown types use image 0 here, whereas the drop handler uses image 3
                        ' for them.
                        iTipoConto = 0
                End Select

                ' The saved position is applied first; PosizionaTavolo then checks it only against
                ' controls added in earlier iterations, because this one is added to the panel
                ' afterwards, and it may move the table and resave its file.
                Dim tavolo As New ctrTavolo(Me.ImageList1.Images(iTipoConto), l, i, Me.pnlLocale.Width, Me.pnlLocale.Height)
                tavolo.Left = tavolo.Tavolo.Posizione.X
                tavolo.Top = tavolo.Tavolo.Posizione.Y
                PosizionaTavolo(tavolo)
                pnlLocale.Controls.Add(tavolo)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Slots run from 00 to 20, one TestataNN.csv file each; setting i to 21 ends the loop at the
    ''' first missing file. If all 21 files exist, this returns -1.
    ''' </summary>
    Private Function getPrimoTavoloIDLibero() As Integer
        Dim primoLibero As Integer = -1
        For i As Integer = 0 To 20
            ' Slot 7, for example, maps to Testata07.csv in ScontriniPathTavoli.
            Dim pathTestata As String = IO.Path.Combine(Manager.CFGManager.ScontriniPathTavoli, "Testata" + i.ToString("00") + ".csv")
            If Not System.IO.File.Exists(pathTestata) Then
                primoLibero = i
                i = 21
            End If
        Next
        Return primoLibero
    End Function

    ''' <summary>
    ''' Records the chosen id, marks the result as CambioTavolo and closes with OK.
    ''' </summary>
    Public Sub ScegliTavolo(ByVal IDTavolo As Integer)
        Me.mTavoloScelto = IDTavolo
        mRisultato = RisultatoSceltaTavoli.CambioTavolo
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub pnlLocale_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlLocale.Resize
        ' Passes the new panel size to every table control so each can reposition itself.
        For Each o As Object In pnlLocale.Controls
            Dim ctr As ctrTavolo = CType(o, ctrTavolo)
            If Not ctr Is Nothing Then
                ctr.Riposizionami(pnlLocale.Width, pnlLocale.Height)
            End If
        Next
    End Sub

    Private Sub PosizionaTavolo(ByRef tavolo As ctrTavolo)
        ' Integer division snaps down to a grid the size of the control, e.g. width 80 and Left
        ' 250 give 250\80 = 3, so 240.
        tavolo.Left = (tavolo.Left \ tavolo.Width) * tavolo.Width
        tavolo.Top = (tavolo.Top \ tavolo.Height) * tavolo.Height
        'cerco una posizione libera
        Dim sogliaOrizonzaleMax As Integer = 6
        ' Limits the grid to columns 0 to 6 and rows 0 to 4, so the brute-force pass tests at most
        ' 7 × 5 = 35 cells.
        Dim sogliaVerticaleMax As Integer = 4
        Dim trovato As Boolean = False

        ' Both arrays have four elements but only indices 0 to 2 are filled, so the last stays 0
        ' and the neighbour search also tries x = 0 and y = 0.
        Dim aDeltaHorz(3) As Integer
        Dim aDeltahVert(3) As Integer
        Dim ixH, ixV As Integer
        Dim HPosInizio As Integer = tavolo.Left
        Dim VPosInizio As Integer = tavolo.Top

        'faccio una prima ricerca con gli spostamenti di una sola posizione
        If Not trovato Then
            ' The snapped cell itself is tried first; if it is free, no search is needed.
            trovato = ControllaPosizione(tavolo.Left, tavolo.Top, tavolo)
            If Not trovato Then
                ' Candidates are one cell left, the same column, and one cell right, e.g. Left 240
                ' and width 80 give 160, 240, 320 and the extra 0.
                aDeltaHorz(0) = HPosInizio - tavolo.Width
                aDeltaHorz(1) = HPosInizio
                aDeltaHorz(2) = HPosInizio + tavolo.Width

                aDeltahVert(0) = VPosInizio - tavolo.Height
                aDeltahVert(1) = VPosInizio
                aDeltahVert(2) = VPosInizio + tavolo.Height

                'faccio due giri sopra e sotto e a sinistra e a destra
                For Each posH As Integer In aDeltaHorz
                    'vedo se ho superato il limite a sinistra
                    If posH < 0 Then posH = 0
                    'vedo se ho superato il limite a destra
                    If posH > (sogliaOrizonzaleMax * tavolo.Width) Then posH = sogliaOrizonzaleMax * tavolo.Width
                    ' Out-of-range candidates are clamped, e.g. -80 becomes 0 and anything past 6
                    ' × width becomes 6 × width, so the same cell may be tested twice.
                    For Each posV As Integer In aDeltahVert
                        'vedo se ho superato il limite in alto
                        If posV < 0 Then posV = 0
                        'vedo se ho superato il limite in basso
                        If posV > (sogliaVerticaleMax * tavolo.Height) Then posV = sogliaVerticaleMax * tavolo.Height

                        'se ancora non ho trovato una posizione libera
                        If Not trovato Then
                            trovato = ControllaPosizione(posH, posV, tavolo)
                            'se ho trovato una posizione libera la memorizzo
                            If trovato Then
                                HPosInizio = posH
                                VPosInizio = posV
                            End If
                        End If
                    Next
                Next
            End If
        End If

        'se ancora non ho trovato una posizione libera provo con il metodo brute force
        If Not trovato Then
            ' Scans columns in the outer loop and rows in the inner one, so the first free cell
            ' has the lowest column, then the lowest row.
            For posH As Integer = 0 To sogliaOrizonzaleMax
                For posV As Integer = 0 To sogliaVerticaleMax
                    'se ancora non ho trovato una posizione libera
                    If Not trovato Then
                        trovato = ControllaPosizione(posH * tavolo.Width, posV * tavolo.Height, tavolo)
                        'se ho trovato una posizione libera la memorizzo
                        If trovato Then
                            HPosInizio = posH * tavolo.Width
                            VPosInizio = posV * tavolo.Height
                        End If
                    End If
                Next
            Next
        End If

        'solo se effettivamente ho trovato una posizione la assegno
        If trovato Then
            ' If no cell was found, the control keeps its snapped Left and Top, and nothing is
            ' saved here.
            tavolo.Left = HPosInizio
            tavolo.Top = VPosInizio
            tavolo.Tavolo.Posizione = New Point(tavolo.Left, tavolo.Top)
            tavolo.Tavolo.SalvaTestata(tavolo.Iesimo)
            ' Point.ToString gives text such as "{X=240,Y=160}", shown on the control.
            tavolo.Label1.Text = tavolo.Tavolo.Posizione.ToString
            tavolo.Label1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A cell counts as free when no other panel control has exactly the same Left and Top; partial
    ''' overlaps are not detected, and the table being placed is skipped, so its own spot counts as
    ''' free.
    ''' </summary>
    Private Function ControllaPosizione(ByVal sinistra As Integer, ByVal alto As Integer, ByRef tavolo As ctrTavolo) As Boolean
        Dim trovato As Boolean = True
        For Each ctr As Control In pnlLocale.Controls
            If tavolo IsNot ctr Then
                If ctr.Left = sinistra And ctr.Top = alto Then
                    trovato = False
                End If
            End If
        Next
        Return trovato
    End Function

End Class
