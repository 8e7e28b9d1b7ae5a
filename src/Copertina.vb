''' <summary>
''' Copertina gathers the text shown on a report's cover page and pushes it into a Crystal Reports
''' document. Callers fill the properties, and each setter except Negozi_Clienti appends to the
''' stored text instead of replacing it. They then call settaParametri, which copies every value
''' into the parameters of one of two cover subreports, horizontal or vertical. Values are read only
''' when settaParametri runs, so every property must be filled before that call. getOpzioni joins
''' the options text with the supplier text, so Fornitore shows up inside the OpzioniSelezionate
''' parameter and not as a parameter of its own.
''' </summary>
Public Class Copertina
    ''' <summary>
    ''' Backing fields for the inclusion filters and headings. Each starts as "" in the constructor
    ''' and grows only through its property's appending setter.
    ''' </summary>
    Private mNomeReport As String
    Private mOpzioni As String
    Private mNegozi As String
    Private mMarchio As String
    Private mFamiglia As String
    Private mGruppo As String
    Private mFascia As String
    Private mSesso As String
    Private mReparto As String
    Private mTipologia As String
    Private mColore As String
    Private mTaglia As String

    ''' <summary>
    ''' Exclusion counterparts of the filters above. They go to the Escludi* parameters and are
    ''' built up the same way.
    ''' </summary>
    Private mEscludiMarchio As String
    Private mEscludiFamiglia As String
    Private mEscludiGruppo As String
    Private mEscludiFascia As String
    Private mEscludiSesso As String
    Private mEscludiReparto As String
    Private mEscludiTipologia As String
    Private mEscludiColore As String
    Private mEscludiTaglia As String

    Private mStagione As String
    Private mArticolo As String
    ''' <summary>
    ''' The one field whose setter overwrites. Its constructor default "Negozi:" acts as a heading
    ''' label that a caller can swap wholesale, for example for a customer heading.
    ''' </summary>
    Private mNegozi_Clienti As String
    Private mOrdine As String
    Private mFornitore As String
    Private mModello As String
    Private mEscludiModello As String

#Region "setting e getting"
    Public Property NomeReport() As String
        Get
            Return mNomeReport
        End Get
        Set(ByVal value As String)
            ' Appends rather than assigns, so repeated sets build one string. Setting "Vendite"
            ' and then " 2T" leaves "Vendite 2T". The only way to reset is a new Copertina
            ' instance.
            mNomeReport = mNomeReport + value
        End Set
    End Property

    Public Property Opzioni() As String
        Get
            Return mOpzioni
        End Get
        Set(ByVal value As String)
            ' Same appending rule. The text read back here is the raw options only, while the
            ' report gets the supplier-extended text from getOpzioni.
            mOpzioni = mOpzioni + value
        End Set
    End Property

    ''' <summary>
    ''' Builds the OpzioniSelezionate value. It returns the options unchanged when no supplier has
    ''' been set, and otherwise puts the suppliers on a new line.
    ''' </summary>
    Private Function getOpzioni() As String
        Select Case mFornitore
            Case ""
                Return mOpzioni
            Case Else
                ' With Opzioni "Solo giacenze" and Fornitore "F1, F2", the result is "Solo
                ' giacenze" followed by CR+LF and "Fornitori: F1, F2".
                Return mOpzioni + vbCrLf + "Fornitori: " + mFornitore
        End Select
    End Function

    Public Property Negozi() As String
        Get
            Return mNegozi
        End Get
        Set(ByVal value As String)
            ' Appending lets a caller add stores one by one, so any separator between them has to
            ' be part of each value passed in.
            mNegozi = mNegozi + value
        End Set
    End Property

    Public Property Marchio() As String
        Get
            Return mMarchio
        End Get
        Set(ByVal value As String)
            mMarchio = mMarchio + value
        End Set
    End Property

    Public Property Famiglia() As String
        Get
            Return mFamiglia
        End Get
        Set(ByVal value As String)
            mFamiglia = mFamiglia + value
        End Set
    End Property

    Public Property Gruppo() As String
        Get
            Return mGruppo
        End Get
        Set(ByVal value As String)
            mGruppo = mGruppo + value
        End Set
    End Property

    Public Property Fascia() As String
        Get
            Return mFascia
        End Get
        Set(ByVal value As String)
            mFascia = mFascia + value
        End Set
    End Property

    Public Property Sesso() As String
        Get
            Return mSesso
        End Get
        Set(ByVal value As String)
            ' Like every filter setter here, nothing is trimmed or checked. An empty value leaves
            ' the text unchanged.
            mSesso = mSesso + value
        End Set
    End Property

    Public Property Reparto() As String
        Get
            Return mReparto
        End Get
        Set(ByVal value As String)
            mReparto = mReparto + value
        End Set
    End Property

    Public Property Tipologia() As String
        Get
            Return mTipologia
        End Get
        Set(ByVal value As String)
            mTipologia = mTipologia + value
        End Set
    End Property

    Public Property Colore() As String
        Get
            Return mColore
        End Get
        Set(ByVal value As String)
            mColore = mColore + value
        End Set
    End Property

    Public Property Taglia() As String
        Get
            Return mTaglia
        End Get
        Set(ByVal value As String)
            mTaglia = mTaglia + value
        End Set
    End Property

    Public Property EscludiMarchio() As String
        Get
            Return mEscludiMarchio
        End Get
        Set(ByVal value As String)
            ' Exclusion text builds up exactly like the inclusion text. Setting both Marchio and
            ' EscludiMarchio is allowed, and both reach the report.
            mEscludiMarchio = mEscludiMarchio + value
        End Set
    End Property

    Public Property EscludiFamiglia() As String
        Get
            Return mEscludiFamiglia
        End Get
        Set(ByVal value As String)
            mEscludiFamiglia = mEscludiFamiglia + value
        End Set
    End Property

    Public Property EscludiGruppo() As String
        Get
            Return mEscludiGruppo
        End Get
        Set(ByVal value As String)
            mEscludiGruppo = mEscludiGruppo + value
        End Set
    End Property

    Public Property EscludiFascia() As String
        Get
            Return mEscludiFascia
        End Get
        Set(ByVal value As String)
            mEscludiFascia = mEscludiFascia + value
        End Set
    End Property

    Public Property EscludiSesso() As String
        Get
            Return mEscludiSesso
        End Get
        Set(ByVal value As String)
            mEscludiSesso = mEscludiSesso + value
        End Set
    End Property

    Public Property EscludiReparto() As String
        Get
            Return mEscludiReparto
        End Get
        Set(ByVal value As String)
            mEscludiReparto = mEscludiReparto + value
        End Set
    End Property

    Public Property EscludiTipologia() As String
        Get
            Return mEscludiTipologia
        End Get
        Set(ByVal value As String)
            mEscludiTipologia = mEscludiTipologia + value
        End Set
    End Property

    Public Property EscludiColore() As String
        Get
            Return mEscludiColore
        End Get
        Set(ByVal value As String)
            mEscludiColore = mEscludiColore + value
        End Set
    End Property

    Public Property EscludiTaglia() As String
        Get
            Return mEscludiTaglia
        End Get
        Set(ByVal value As String)
            mEscludiTaglia = mEscludiTaglia + value
        End Set
    End Property

    Public Property Stagione() As String
        Get
            Return mStagione
        End Get
        Set(ByVal value As String)
            ' Appends like the others, so setting the season twice concatenates the two values.
            mStagione = mStagione + value
        End Set
    End Property

    Public Property Articolo() As String
        Get
            Return mArticolo
        End Get
        Set(ByVal value As String)
            mArticolo = mArticolo + value
        End Set
    End Property

    Public Property Negozi_Clienti() As String
        Get
            Return mNegozi_Clienti
        End Get
        Set(ByVal value As String)
            ' Plain assignment, unlike every other setter in this class. Assigning it replaces the
            ' "Negozi:" default rather than extending it.
            mNegozi_Clienti = value
        End Set
    End Property

    Public Property Ordine() As String
        Get
            Return mOrdine
        End Get
        Set(ByVal value As String)
            mOrdine = mOrdine + value
        End Set
    End Property

    Public Property Fornitore() As String
        Get
            Return mFornitore
        End Get
        Set(ByVal value As String)
            ' The supplier text never becomes a parameter directly. It only reaches the report
            ' through getOpzioni, and only when it is not empty.
            mFornitore = mFornitore + value
        End Set
    End Property

    Public Property Modello() As String
        Get
            Return mModello
        End Get
        Set(ByVal value As String)
            ' Modello and EscludiModello are the two values settaParametri skips when the target
            ' subreport has no matching parameter.
            mModello = mModello + value
        End Set
    End Property

    Public Property EscludiModello() As String
        Get
            Return mEscludiModello
        End Get
        Set(ByVal value As String)
            mEscludiModello = mEscludiModello + value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Gives every field a non-null starting value so the appending setters and the empty-string
    ''' test in getOpzioni work from a known state.
    ''' </summary>
    Public Sub New()
        ' Goes through the appending property rather than the field. Concatenating onto the unset
        ' string still yields an empty name.
        NomeReport = ""
        mOpzioni = ""
        mNegozi = ""
        mMarchio = ""
        mFamiglia = ""
        mGruppo = ""
        mFascia = ""
        mSesso = ""
        mReparto = ""
        mTipologia = ""
        mModello = ""
        mColore = ""
        mTaglia = ""

        mStagione = ""
        mArticolo = ""
        mOrdine = ""
        mFornitore = ""
        ' Default heading for the store list. It stays unless a caller assigns Negozi_Clienti.
        mNegozi_Clienti = "Negozi:"

        mEscludiMarchio = ""
        mEscludiFamiglia = ""
        mEscludiGruppo = ""
        mEscludiFascia = ""
        mEscludiSesso = ""
        mEscludiReparto = ""
        mEscludiTipologia = ""
        mEscludiColore = ""
        mEscludiTaglia = ""
        mEscludiModello = ""
    End Sub

    ''' <summary>
    ''' Copies every cover value into the report's parameters. verticale picks the subreport: False
    ''' targets rptCopertinaOriz.rpt and True targets rptCopertinaVert.rpt. The report must already
    ''' contain that subreport, and the subreport must define each parameter set unconditionally
    ''' below.
    ''' </summary>
    Public Sub settaParametri(ByVal rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal verticale As Boolean)

        If verticale = False Then
            ' The third argument names the subreport whose parameter is set, so the main report's
            ' own parameters with the same names are left alone.
            rpt.SetParameterValue("NomeReport", Me.NomeReport, "rptCopertinaOriz.rpt")
            ' Passes the combined options-plus-suppliers text, not the raw Opzioni property.
            rpt.SetParameterValue("OpzioniSelezionate", getOpzioni, "rptCopertinaOriz.rpt")

            rpt.SetParameterValue("Marchio", Me.Marchio, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Famiglia", Me.Famiglia, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Gruppo", Me.Gruppo, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Fascia", Me.Fascia, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Sesso", Me.Sesso, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Reparto", Me.Reparto, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Tipologia", Me.Tipologia, "rptCopertinaOriz.rpt")
            ' The Modello parameter is looked up first and set only if this subreport defines it,
            ' so layouts without that field still work. Every other name is set without a check.
            If rpt.ParameterFields.Find("Modello", "rptCopertinaOriz.rpt") IsNot Nothing Then rpt.SetParameterValue("Modello", Me.Modello, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Colore", Me.Colore, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Taglia", Me.Taglia, "rptCopertinaOriz.rpt")

            rpt.SetParameterValue("EscludiMarchio", Me.EscludiMarchio, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("EscludiFamiglia", Me.EscludiFamiglia, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("EscludiGruppo", Me.EscludiGruppo, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("EscludiFascia", Me.EscludiFascia, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("EscludiSesso", Me.EscludiSesso, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("EscludiReparto", Me.EscludiReparto, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("EscludiTipologia", Me.EscludiTipologia, "rptCopertinaOriz.rpt")
            ' Same existence check as for Modello, applied to the excluded-models parameter.
            If rpt.ParameterFields.Find("EscludiModello", "rptCopertinaOriz.rpt") IsNot Nothing Then rpt.SetParameterValue("EscludiModello", Me.EscludiModello, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("EscludiColore", Me.EscludiColore, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("EscludiTaglia", Me.EscludiTaglia, "rptCopertinaOriz.rpt")

            ' Heading and store list travel as separate parameters, so the layout decides how the
            ' "Negozi:" label and the list are placed together.
            rpt.SetParameterValue("Negozi_Clienti", Me.Negozi_Clienti, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Negozi", Me.Negozi, "rptCopertinaOriz.rpt")

            rpt.SetParameterValue("Articolo", Me.Articolo, "rptCopertinaOriz.rpt")
            rpt.SetParameterValue("Stagione", Me.Stagione, "rptCopertinaOriz.rpt")

            ' Last horizontal parameter. Both branches set the same set of names, so a parameter
            ' added to one layout has to be added to the other branch too.
            rpt.SetParameterValue("Ordine", Me.Ordine, "rptCopertinaOriz.rpt")
        Else
            ' Vertical branch. It sets the same values as the horizontal one against
            ' rptCopertinaVert.rpt. The order of the calls differs, but each call is independent,
            ' so the order has no effect.
            rpt.SetParameterValue("NomeReport", Me.NomeReport, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("OpzioniSelezionate", getOpzioni, "rptCopertinaVert.rpt")

            rpt.SetParameterValue("Marchio", Me.Marchio, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Famiglia", Me.Famiglia, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Gruppo", Me.Gruppo, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Fascia", Me.Fascia, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Reparto", Me.Reparto, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Tipologia", Me.Tipologia, "rptCopertinaVert.rpt")
            If rpt.ParameterFields.Find("Modello", "rptCopertinaVert.rpt") IsNot Nothing Then rpt.SetParameterValue("Modello", Me.Modello, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Sesso", Me.Sesso, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Colore", Me.Colore, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Taglia", Me.Taglia, "rptCopertinaVert.rpt")

            rpt.SetParameterValue("EscludiMarchio", Me.EscludiMarchio, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("EscludiFamiglia", Me.EscludiFamiglia, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("EscludiGruppo", Me.EscludiGruppo, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("EscludiFascia", Me.EscludiFascia, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("EscludiSesso", Me.EscludiSesso, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("EscludiReparto", Me.EscludiReparto, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("EscludiTipologia", Me.EscludiTipologia, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("EscludiColore", Me.EscludiColore, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("EscludiTaglia", Me.EscludiTaglia, "rptCopertinaVert.rpt")
            ' Optional excluded-models parameter, guarded the same way as in the horizontal
            ' branch.
            If rpt.ParameterFields.Find("EscludiModello", "rptCopertinaVert.rpt") IsNot Nothing Then rpt.SetParameterValue("EscludiModello", Me.EscludiModello, "rptCopertinaVert.rpt")

            ' Passes whatever Negozi_Clienti holds at call time: the default "Negozi:" or the
            ' caller's replacement.
            rpt.SetParameterValue("Negozi_Clienti", Me.Negozi_Clienti, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Negozi", Me.Negozi, "rptCopertinaVert.rpt")

            rpt.SetParameterValue("Articolo", Me.Articolo, "rptCopertinaVert.rpt")
            rpt.SetParameterValue("Stagione", Me.Stagione, "rptCopertinaVert.rpt")

            rpt.SetParameterValue("Ordine", Me.Ordine, "rptCopertinaVert.rpt")
        End If
    End Sub

End Class
