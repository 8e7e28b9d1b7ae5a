''' <summary>
''' Shows the lines of a receipt in a checkable grid and lets the user split them into chosen and
''' unchosen lines. The constructor keeps the source list and the select-all flag. On Load the grid
''' gets one ElementiSelezione per sale or return line, whose ID is that line's position in the
''' source list. On OK each grid row's check state is read back, and its ID maps it to its source
''' line, filling the two lists exposed by RigheSelezionate and RigheNONSelezionate. Both lists stay
''' Nothing until OK has been pressed.
''' </summary>
Public Class dlgMultiSelezione

    Private blnForzaSelezionatiTutti As Boolean
    ''' <summary>
    ''' Source lines as passed to the constructor. Grid IDs are indexes into this list, so its order
    ''' must stay unchanged while the dialog is open.
    ''' </summary>
    Private lstRigheScontrino As List(Of Scontrino.Riga)
    Private lstRigheReturn As List(Of Scontrino.Riga)
    Private lstRigheNotSelected As List(Of Scontrino.Riga)

    Public ReadOnly Property RigheSelezionate() As List(Of Scontrino.Riga)
        Get
            Return lstRigheReturn
        End Get
    End Property

    Public ReadOnly Property RigheNONSelezionate() As List(Of Scontrino.Riga)
        Get
            Return lstRigheNotSelected
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The result lists are built before Close, so a caller that sees OK from ShowDialog finds
        ' them filled.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ImpostaRighe()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Cancel leaves both result lists as they were, which is Nothing if OK was never pressed.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub pnlButtonContainer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pnlButtonContainer.Click

    End Sub

    Public Sub New(ByVal lstRighe As List(Of Scontrino.Riga), ByVal blnSelezionaTutti As Boolean)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        lstRigheScontrino = lstRighe
        blnForzaSelezionatiTutti = blnSelezionaTutti


        ' Modifica e ritraduzioni
        Me.Text = "Articoli per lo scotnrino di cortesia"

        ' Only hides the size and colour columns; the values are still bound to the grid.
        If Manager.CFGManager.DisabilitaTagliaColore = True Then
            grdElementi.RootTable.Columns("Taglia").Visible = False
            grdElementi.RootTable.Columns("Colore").Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the source list, then sets every row's check state.
    ''' </summary>
    Private Sub CaricaGrigliaRigheScontrino(ByVal blnSelezionaTutti As Boolean)
        Dim r As Scontrino.Riga
        Dim intIndiceRiga As Integer
        Dim objElemeto As dlgMultiSelezione.ElementiSelezione
        Dim lstElementi As List(Of dlgMultiSelezione.ElementiSelezione)

        ' Svuota la griglia
        grdElementi.DataSource = Nothing

        Dim clmSelezionato As Janus.Windows.GridEX.GridEXRow

        lstElementi = New List(Of dlgMultiSelezione.ElementiSelezione)

        ' The argument is replaced by the flag stored in the constructor, so the initial check
        ' state always follows that field.
        blnSelezionaTutti = blnForzaSelezionatiTutti

        intIndiceRiga = 0

        For Each r In lstRigheScontrino
            ' Only sale and return lines are shown; discount lines and any other type get no grid
            ' row and later land in neither result list.
            Select Case r.TipoDiVendita

                Case Scontrino.TipoVendita.CapoVendita, _
                    Scontrino.TipoVendita.ReturnMerce

                    ' The ID is the line's position in the full source list, not in the grid. For
                    ' example, with lines [sale, discount, return], the grid rows get IDs 0 and 2.
                    objElemeto = New ElementiSelezione(blnSelezionaTutti, intIndiceRiga, r.Barcode, r.Descrizione, r.Articolo, r.Taglia, r.Colore)
                    lstElementi.Add(objElemeto)

                Case Scontrino.TipoVendita.ScontoMerce

            End Select

            ' Incremented for every line, including skipped ones, so IDs stay aligned with
            ' lstRigheScontrino.
            intIndiceRiga += 1

        Next

        grdElementi.DataSource = lstElementi
        ' The grid font is four points larger than the configured receipt grid font size.
        grdElementi.RootTable.RowFormatStyle.FontSize = Manager.CFGManager.ScontriniDimensioniFontGriglia + 4

        grdElementi.AutoSizeColumns()

        ' Check states are set after binding, because the rows exist only once DataSource has been
        ' assigned.
        For Each clmSelezionato In grdElementi.GetRows
            clmSelezionato.CheckState = If(blnSelezionaTutti, Janus.Windows.GridEX.RowCheckState.Checked, Janus.Windows.GridEX.RowCheckState.Unchecked)
        Next

    End Sub

    ''' <summary>
    ''' Recreates both lists on each call, so a second OK does not add to the previous results.
    ''' </summary>
    Private Sub ImpostaRighe()
        lstRigheReturn = New List(Of Scontrino.Riga)
        lstRigheNotSelected = New List(Of Scontrino.Riga)

        Dim clmSelezionato As Janus.Windows.GridEX.GridEXRow

        For Each clmSelezionato In grdElementi.GetRows

            If clmSelezionato.IsChecked = True Then
                ' The "ID" cell indexes back into the source list; rows keep their source order as
                ' long as the grid is not re-sorted.
                lstRigheReturn.Add(lstRigheScontrino(CInt(clmSelezionato.Cells("ID").Value)))
            Else
                lstRigheNotSelected.Add(lstRigheScontrino(CInt(clmSelezionato.Cells("ID").Value)))
            End If

        Next

    End Sub

    Private Sub dlgMultiSelezione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CaricaGrigliaRigheScontrino(blnForzaSelezionatiTutti)
    End Sub

    ''' <summary>
    ''' Binding item for one grid row, carrying the source index and the text columns shown.
    ''' </summary>
    Public Class ElementiSelezione
        Private mSelezionato As Boolean
        Private mId As Integer
        Private mCodice As String
        Private mCodArticolo As String
        Private mDescrizione As String

        Private mTaglia As String
        Private mColore As String

        ''' <summary>
        ''' An ordinary method, not a constructor: it overwrites five fields of an existing item and
        ''' leaves Taglia and Colore unchanged.
        ''' </summary>
        Public Sub New_mio(ByVal blnSelezionato As Boolean, ByVal intID As Integer, ByVal strCodice As String, ByVal strDescrizione As String, _
                           ByVal strCodArticolo As String)
            mSelezionato = blnSelezionato
            mId = intID
            mCodice = strCodice
            mDescrizione = strDescrizione
            mCodArticolo = strCodArticolo
        End Sub

        Public Sub New(ByVal blnSelezionato As Boolean, ByVal intID As Integer, ByVal strCodice As String, ByVal strDescrizione As String, _
                          ByVal strCodArticolo As String, ByVal strTaglia As String, ByVal strColore As String)
            mSelezionato = blnSelezionato
            mId = intID
            mCodice = strCodice
            mDescrizione = strDescrizione
            mCodArticolo = strCodArticolo
            mColore = strColore
            mTaglia = strTaglia
        End Sub

        ''' <summary>
        ''' ImpostaRighe reads the grid row's IsChecked, not this property.
        ''' </summary>
        Public Property Selezionato() As Boolean
            Get
                Return mSelezionato
            End Get
            Set(ByVal value As Boolean)
                mSelezionato = value
            End Set
        End Property

        ''' <summary>
        ''' Read back through the "ID" cell to find the matching source line.
        ''' </summary>
        Public Property ID() As Integer
            Get
                Return mId
            End Get
            Set(ByVal value As Integer)
                mId = value
            End Set
        End Property

        Public Property Codice() As String
            Get
                Return mCodice
            End Get
            Set(ByVal value As String)
                mCodice = value
            End Set
        End Property

        Public Property CodArticolo() As String
            Get
                Return mCodArticolo
            End Get
            Set(ByVal value As String)
                mCodArticolo = value
            End Set
        End Property

        Public Property Descrizione() As String
            Get
                Return mDescrizione
            End Get
            Set(ByVal value As String)
                mDescrizione = value
            End Set
        End Property

        Public Property Taglia() As String
            Get
                Return mTaglia
            End Get
            Set(ByVal value As String)
                mTaglia = value
            End Set
        End Property

        Public Property Colore() As String
            Get
                Return mColore
            End Get
            Set(ByVal value As String)
                mColore = value
            End Set
        End Property

    End Class

End Class
