' Holds the data and pricing logic of one article inside ArticoliManager: code, size, color,
' classification fields, barcodes, prices and status, mostly exposed as properties over m-prefixed
' backing fields. Prices come either from the stored value or from ListinoPrezziManager, depending
' on configuration and store id, and five band values can hold either an absolute price or an
' encoded discount that PrezzoPerFascia applies through Scontrino.CalcolaImporto. Outlet price and
' discount are read lazily through ModificaPrezziManager and cached on the article. The database
' methods bind this article's code, size, color and, when appGestioneConStagione is on, year and
' season to prepared command fields that must exist before the calls, and Esiste resolves those
' keys to an IdArticolo, updating mIdArticolo, mTipo and mCaricatoDaDB.
Imports DorvoRio.Database
Imports DorvoRio.Manager.InventarioManager
Imports DorvoRio.Manager
Imports System.Data.Linq.SqlClient
Imports System.Data.Common

Namespace Manager
Partial Public Class ArticoliManager
    Partial Public Class Articolo
        Implements ICloneable

        'Inizializza il command sql per l'aggiornamento del singolo articolo
        Private Function InizializzaComUpdateSingoloArticolo() As String
            Dim campoActual As CampoArticoloDB = New CampoArticoloDB
            Try
                ' Builds one parameterized UPDATE covering every field returned by
                ' CampoArticoloDB.TuttiICampi and stores it in comUpdateSingoloArticolo; later
                ' callers only fill parameter values, so each parameter added here carries the
                ' same name as its column in the SET list.
                Dim querySQL As String = "UPDATE Articolo SET "
                comUpdateSingoloArticolo = NuovoCommand()
                Dim lista As List(Of CampoArticoloDB) = CampoArticoloDB.TuttiICampi()
                For Each campoActual In lista
                    ' Each field appends "name=@name, " with a trailing comma, and that comma is
                    ' consumed by the UserMod assignment added after the loop, so the statement
                    ' stays valid for any number of fields. E.g. fields Modello and Note1 give
                    ' "SET Modello=@Modello, Note1=@Note1,  UserMod=@UserMod, DataMod=@DataMod".
                    querySQL += campoActual.nome & "=@" & campoActual.nome & ", "
                    ' The comparison is case-insensitive, so a field named descrizione in any
                    ' casing gets a 100-character parameter while every other field gets 50.
                    If UCase(campoActual.nome) = "DESCRIZIONE" Then
                        comUpdateSingoloArticolo.Parameters.Add(NuovoParametro("@" & campoActual.nome, campoActual.tipo, 100))
                    Else
                        comUpdateSingoloArticolo.Parameters.Add(NuovoParametro("@" & campoActual.nome, campoActual.tipo, 50))
                    End If
                Next
                querySQL += " UserMod=@UserMod, DataMod=@DataMod "
                ' IDArticolo selects the row and StatoArticolo restricts the update to rows in
                ' that state; a row whose Stato differs is not touched and the command then
                ' affects zero rows.
                querySQL += " WHERE IDArticolo=@IDArticolo AND Stato=@StatoArticolo"
                comUpdateSingoloArticolo.CommandText = querySQL
                comUpdateSingoloArticolo.Parameters.Add(NuovoParametro("@UserMod", tipiDati.Testo, 50))
                comUpdateSingoloArticolo.Parameters.Add(NuovoParametro("@DataMod", tipiDati.Data, 50))
                comUpdateSingoloArticolo.Parameters.Add(NuovoParametro("@IDArticolo", tipiDati.Testo, 50))
                comUpdateSingoloArticolo.Parameters.Add(NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
                ' The status value is set once when the command is built, not per execution, so
                ' every run of this command targets visible articles only.
                comUpdateSingoloArticolo.Parameters("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)
            Catch ex As Exception
                Throw New Exception("Errore nella creazione del command per l'aggiornamento del singolo articolo", ex)
            End Try

            ' The returned string carries no information; the useful output is the command left in
            ' comUpdateSingoloArticolo.
            Return ""
        End Function

        ''' <summary>
        ''' Copies size and color from the parent article straight into the backing fields,
        ''' bypassing the protected setters.
        ''' </summary>
        Public Sub ImpostaTagliaColoreDaPadre(ByVal artPadre As Articolo)
            mTaglia = artPadre.Taglia
            mColore = artPadre.Colore
        End Sub

        ''' <summary>
        ''' Replaces this article's barcodes with new Barcode objects built from the parent's
        ''' barcode strings, so the two articles do not share Barcode instances; any barcodes held
        ''' here before are discarded.
        ''' </summary>
        Public Sub ImpostaBarcodePadre(ByVal artPadre As Articolo)
            ListBarcode.Clear()
            For i = 0 To artPadre.ListBarcode.Count - 1
                ListBarcode.Add(New ArticoliManager.BarcodeManager.Barcode(artPadre.ListBarcode(i).Barcode))
            Next
        End Sub

        ReadOnly Property Articolo As String
            Get
                Return mArticolo
            End Get
        End Property

        ''' <summary>
        ''' Protected write-only setters like this one let loading code in this class or derived
        ''' classes fill values that outside callers can only read through the matching ReadOnly
        ''' property.
        ''' </summary>
        Protected WriteOnly Property setArticolo As String
            Set(ByVal value As String)
                mArticolo = value
            End Set
        End Property

        ReadOnly Property Taglia As String
            Get
                Return mTaglia
            End Get
        End Property

        Protected WriteOnly Property setTaglia As String
            Set(ByVal Taglia As String)
                mTaglia = Taglia
            End Set
        End Property

        ReadOnly Property Colore As String
            Get
                Return mColore
            End Get
        End Property

        Protected WriteOnly Property setColore As String
            Set(ByVal Colore As String)
                mColore = Colore
            End Set
        End Property

        Property Descrizione As String
            Get
                Return mDescrizione
            End Get
            Set(ByVal Descrizione As String)
                mDescrizione = Descrizione
            End Set
        End Property

        ''' <summary>
        ''' From here to Occasione the classification properties have public getters but protected
        ''' setters, so only this class or derived classes can change them.
        ''' </summary>
        Property Gruppo As String
            Get
                Return mGruppo
            End Get
            Protected Set(ByVal Gruppo As String)
                mGruppo = Gruppo
            End Set
        End Property

        Property Famiglia As String
            Get
                Return mFamiglia
            End Get
            Protected Set(ByVal Famiglia As String)
                mFamiglia = Famiglia
            End Set
        End Property

        Property Sesso As String
            Get
                Return mSesso
            End Get
            Protected Set(ByVal Sesso As String)
                mSesso = Sesso
            End Set
        End Property

        Property Linea As String
            Get
                Return mLinea
            End Get
            Protected Set(ByVal Linea As String)
                mLinea = Linea
            End Set
        End Property

        Property Tipologia As String
            Get
                Return mTipologia
            End Get
            Protected Set(ByVal Tipologia As String)
                mTipologia = Tipologia
            End Set
        End Property

        ReadOnly Property Continuativo As String
            Get
                Return mContinuativo
            End Get
        End Property

        Property Fascia As String
            Get
                Return mFascia
            End Get
            Protected Set(ByVal Fascia As String)
                mFascia = Fascia
            End Set
        End Property

        Property Reparto As String
            Get
                Return mReparto
            End Get
            Protected Set(ByVal Reparto As String)
                mReparto = Reparto
            End Set
        End Property

        Property Tema As String
            Get
                Return mTema
            End Get
            Protected Set(ByVal tema As String)
                mTema = tema
            End Set
        End Property

        Property Occasione As String
            Get
                Return mOccasione
            End Get
            Protected Set(ByVal OccasioneArg As String)
                mOccasione = OccasioneArg
            End Set
        End Property

        ''' <summary>
        ''' Returns 0 when no cost was loaded, so callers cannot tell a missing cost from a zero
        ''' cost; only setCosto keeps the nullable value.
        ''' </summary>
        ReadOnly Property Costo As Decimal
            Get
                If mCosto.HasValue Then
                    Return mCosto
                Else
                    Return 0
                End If
            End Get
        End Property

        Protected WriteOnly Property setCosto As Nullable(Of Decimal)
            Set(ByVal Costo As Nullable(Of Decimal))
                mCosto = Costo
            End Set
        End Property

        ''' <summary>
        ''' Returns mCMP when present, otherwise the cost, otherwise 0. E.g. mCMP unset and mCosto
        ''' 12.50 gives 12.50.
        ''' </summary>
        Public ReadOnly Property CMP As Decimal
            Get
                If mCMP.HasValue Then
                    Return mCMP
                ElseIf mCosto.HasValue Then
                    Return mCosto
                Else
                    Return 0
                End If
            End Get
        End Property

        Public Property Modello As String
            Get
                Return mModello
            End Get
            Set(ByVal Modello As String)
                mModello = Modello
            End Set
        End Property

        Public Property Composizione As String
            Get
                Return mComposizione
            End Get
            Set(ByVal Composizione As String)
                mComposizione = Composizione
            End Set
        End Property

        Public Property Note1 As String
            Get
                Return mNote1
            End Get
            Set(ByVal Note1 As String)
                mNote1 = Note1
            End Set
        End Property

        Public Property Note2 As String
            Get
                Return mNote2
            End Get
            Set(ByVal Note2 As String)
                mNote2 = Note2
            End Set
        End Property

        Public Property Um As String
            Get
                Return mUm
            End Get
            Set(ByVal Um As String)
                mUm = Um
            End Set
        End Property

        ''' <summary>
        ''' Default indexed property: art(n) returns n when band n (1 to 5) has a non-zero value,
        ''' and 0 when the band is unset, zero or out of range. E.g. mPrezzo3 = 25 gives art(3) = 3;
        ''' mPrezzo3 = Nothing or 0 gives 0; a negative discount value such as -0.2 still counts as
        ''' set and gives 3.
        ''' </summary>
        Default ReadOnly Property FasciaPrezzo(ByVal FasciaPrezzoRichiesta As Integer) As Integer
            Get
                Dim primoPrezzo As Nullable(Of Decimal)
                Select Case FasciaPrezzoRichiesta
                    Case 1
                        primoPrezzo = mPrezzo1
                    Case 2
                        primoPrezzo = mPrezzo2
                    Case 3
                        primoPrezzo = mPrezzo3
                    Case 4
                        primoPrezzo = mPrezzo4
                    Case 5
                        primoPrezzo = mPrezzo5
                    Case Else
                        ' An out-of-range band is treated as an explicit zero, which the check
                        ' below turns into 0.
                        primoPrezzo = 0
                End Select
                If primoPrezzo.HasValue = True Then
                    If primoPrezzo = 0 Then
                        Return 0
                    Else
                        Return FasciaPrezzoRichiesta
                    End If
                Else
                    Return 0
                End If
            End Get
        End Property

        ''' <summary>
        ''' Price for a band: a positive stored value is returned as-is, a zero or negative value
        ''' encodes a discount applied to the base price, and an unset or out-of-range band falls
        ''' back to Prezzo(IDNegozio, Data).
        ''' </summary>
        ReadOnly Property PrezzoPerFascia(ByVal FasciaPrezzo As Integer, Optional ByVal IDNegozio As String = "", Optional ByVal Data As Object = Nothing) As Decimal
            Get
                Dim prezzoLetto As Nullable(Of Decimal)
                Select Case FasciaPrezzo
                    Case 1
                        prezzoLetto = mPrezzo1
                    Case 2
                        prezzoLetto = mPrezzo2
                    Case 3
                        prezzoLetto = mPrezzo3
                    Case 4
                        prezzoLetto = mPrezzo4
                    Case 5
                        prezzoLetto = mPrezzo5
                    Case Else
                        prezzoLetto = Nothing
                End Select
                If prezzoLetto.HasValue Then
                    Dim prezzoDecimale As Decimal = prezzoLetto
                    If prezzoDecimale <= 0 Then
                        ' Discount magnitudes below 1 are read as fractions and scaled to a
                        ' percentage, larger ones are used directly: -0.2 becomes 20 and -30
                        ' becomes 30. A stored 0 also lands here and passes a discount of 0.
                        If Math.Abs(prezzoDecimale) < 1 Then
                            ' The base price comes from Prezzo(IDNegozio, Data), so the discount
                            ' is applied to either the stored price or the price-list price
                            ' depending on the store id and configuration.
                            Return Scontrino.CalcolaImporto(1, Prezzo(IDNegozio, Data), Math.Abs(prezzoDecimale) * 100, 0, "VEN", False)
                        Else
                            Return Scontrino.CalcolaImporto(1, Prezzo(IDNegozio, Data), Math.Abs(prezzoDecimale), 0, "VEN", False)
                        End If
                    Else
                        Return prezzoDecimale
                    End If
                End If
                Return Prezzo(IDNegozio, Data)
            End Get
        End Property

        ''' <summary>
        ''' Returns only the discount part of a band, decoded as in PrezzoPerFascia: -0.15 gives 15
        ''' and -40 gives 40, while a positive band price, an unset band or an out-of-range band
        ''' gives 0.
        ''' </summary>
        ReadOnly Property ScontoPerFascia(ByVal FasciaPrezzo As Integer) As Decimal
            Get
                Dim prezzoLetto As Nullable(Of Decimal)
                Select Case FasciaPrezzo
                    Case 1
                        prezzoLetto = mPrezzo1
                    Case 2
                        prezzoLetto = mPrezzo2
                    Case 3
                        prezzoLetto = mPrezzo3
                    Case 4
                        prezzoLetto = mPrezzo4
                    Case 5
                        prezzoLetto = mPrezzo5
                    Case Else
                        prezzoLetto = Nothing
                End Select
                If prezzoLetto.HasValue Then
                    Dim prezzoDecimale As Decimal = prezzoLetto
                    If prezzoDecimale <= 0 Then
                        If Math.Abs(prezzoDecimale) < 1 Then
                            Return Math.Abs(prezzoDecimale) * 100
                        Else
                            Return Math.Abs(prezzoDecimale)
                        End If
                    Else
                        Return 0
                    End If
                End If
                Return 0
            End Get
        End Property


        ''' <summary>
        ''' Parameterless price: the stored price (0 when unset) is used when the configured store
        ''' id is SERVER in any casing or price-list pricing is off; otherwise the price list is
        ''' queried for the configured store at today's date.
        ''' </summary>
        ReadOnly Property Prezzo As Decimal
            Get
                Dim prendiDaDB As Boolean
                If CFGManager.IDNegozio.ToUpper = "SERVER" OrElse CFGManager.GetPrezzoDaListino = False Then
                    prendiDaDB = True
                Else
                    prendiDaDB = False
                End If
                If prendiDaDB = True Then
                    If mPrezzo.HasValue Then
                        Return mPrezzo
                    End If
                    Return 0
                Else
                    ' Nothing is stored on the article, so each read of this property calls
                    ' getPrezzo again.
                    Return ListinoPrezziManager.getPrezzo(CFGManager.IDNegozio, mIdArticolo, Now.Date, 1, False, 0)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Store-specific price: the price list is used only when a store id is given and
        ''' price-list pricing is on. Unlike the parameterless Prezzo there is no SERVER check, and
        ''' an empty store id falls back to the stored price.
        ''' </summary>
        ReadOnly Property Prezzo(ByVal IDNegozio As String, Optional ByVal Data As Object = Nothing) As Decimal
            Get
                Dim prendiDaDB As Boolean
                If Not String.IsNullOrEmpty(IDNegozio) AndAlso CFGManager.GetPrezzoDaListino = True Then
                    prendiDaDB = False
                Else
                    prendiDaDB = True
                End If
                If prendiDaDB = True Then
                    If mPrezzo.HasValue Then
                        Return mPrezzo
                    Else
                        Return 0
                    End If
                Else
                    ' Data is untyped: it is converted with CStr and parsed, and a value that does
                    ' not parse is treated like a missing one, meaning the current date; the time
                    ' part is dropped before the lookup.
                    Dim dataToUse As Date = Now
                    If Data IsNot Nothing Then
                        If Not Date.TryParse(CStr(Data), dataToUse) Then dataToUse = Now
                    End If

                    Return ListinoPrezziManager.getPrezzo(IDNegozio, mIdArticolo, dataToUse.Date, 1, False, 0)
                End If
            End Get
        End Property

        Protected WriteOnly Property setPrezzo As Nullable(Of Decimal)
            Set(ByVal Prezzo As Nullable(Of Decimal))
                mPrezzo = Prezzo
            End Set
        End Property

        Property Stato As StatoArticolo
            Get
                Return mStato
            End Get
            Protected Set(ByVal Stato As StatoArticolo)
                mStato = Stato
            End Set
        End Property

        ReadOnly Property Tipo As TipoArticolo
            Get
                Return mTipo
            End Get
        End Property

        Protected WriteOnly Property setTipo As TipoArticolo
            Set(ByVal Tipo As TipoArticolo)
                mTipo = Tipo
            End Set
        End Property

        Property Anno As String
            Get
                Return mAnno
            End Get
            Protected Set(ByVal Anno As String)
                ' Numeric years are cut to their last two digits after padding to two: 2023
                ' becomes 23, 5 becomes 05, 123 becomes 23. Non-numeric text is stored unchanged.
                If IsNumeric(Anno) Then
                    Dim annoStr As String = Format(CInt(Anno), "00")
                    mAnno = annoStr.Substring(annoStr.Length - 2)
                Else
                    mAnno = Anno
                End If
            End Set
        End Property

        Property Azione As String
            Get
                Return mAzione
            End Get
            Protected Set(ByVal Azione As String)
                mAzione = Azione
            End Set
        End Property

        Property Collezione As String
            Get
                Return mCollezione
            End Get
            Protected Set(ByVal Collezione As String)
                mCollezione = Collezione
            End Set
        End Property

        Property Marchio As String
            Get
                Return mMarchio
            End Get
            Protected Set(ByVal Marchio As String)
                mMarchio = Marchio
            End Set
        End Property

        Property NumStagione As String
            Get
                Return mNumStagione
            End Get
            Protected Set(ByVal NumStagione As String)
                mNumStagione = NumStagione
            End Set
        End Property

        Property Stagione As String
            Get
                Return mStagione
            End Get
            Protected Set(ByVal Stagione As String)
                ' Seasons are stored upper-case, so the value later bound to @Stagione in the
                ' count and lookup queries is upper-case whatever the input casing.
                Dim stagNuova As String = Stagione.ToUpper
                mStagione = stagNuova
            End Set
        End Property

        Property Uscita As String
            Get
                Return mUscita
            End Get
            Protected Set(ByVal Uscita As String)
                mUscita = Uscita
            End Set
        End Property

        ReadOnly Property IdArticolo As String
            Get
                Return mIdArticolo
            End Get
        End Property

        ReadOnly Property UserIns As String
            Get
                Return mUserIns
            End Get
        End Property

        ReadOnly Property ListBarcode As List(Of BarcodeManager.Barcode)
            Get
                Return mListBarcode
            End Get
        End Property

        ReadOnly Property DataIns As Date
            Get
                Return mDataIns
            End Get
        End Property

        Property DataMod As Date
            Get
                Return mDataMod
            End Get
            Set(ByVal value As Date)
                mDataMod = value
            End Set
        End Property

        Property UserMod As String
            Get
                Return mUserMod
            End Get
            Set(ByVal UserModArg As String)
                mUserMod = UserModArg
            End Set
        End Property

        Property DataUltimoPrezzo As Date
            Get
                Return mDataUltimoPrezzo
            End Get
            Protected Set(ByVal DataUltimoPrezzo As Date)
                mDataUltimoPrezzo = DataUltimoPrezzo
            End Set
        End Property

        Property StatoPrezzo As StatoPrezzoArticolo
            Get
                Return mStatoPrezzo
            End Get
            Set(ByVal value As StatoPrezzoArticolo)
                mStatoPrezzo = value
            End Set
        End Property

        Property StatoPrezzoClient As StatoPrezzoArticolo
            Get
                Return mStatoPrezzoClient
            End Get
            Set(ByVal value As StatoPrezzoArticolo)
                mStatoPrezzoClient = value
            End Set
        End Property


        ''' <summary>
        ''' The five band values keep Nothing for an unset band; PrezzoPerFascia and ScontoPerFascia
        ''' read the backing fields and treat a value at or below zero as an encoded discount.
        ''' </summary>
        Property Prezzo1 As Nullable(Of Decimal)
            Get
                Return mPrezzo1
            End Get
            Protected Set(ByVal value As Nullable(Of Decimal))
                mPrezzo1 = value
            End Set
        End Property

        Property Prezzo2 As Nullable(Of Decimal)
            Get
                Return mPrezzo2
            End Get
            Protected Set(ByVal value As Nullable(Of Decimal))
                mPrezzo2 = value
            End Set
        End Property

        Property Prezzo3 As Nullable(Of Decimal)
            Get
                Return mPrezzo3
            End Get
            Protected Set(ByVal value As Nullable(Of Decimal))
                mPrezzo3 = value
            End Set
        End Property

        Property Prezzo4 As Nullable(Of Decimal)
            Get
                Return mPrezzo4
            End Get
            Protected Set(ByVal value As Nullable(Of Decimal))
                mPrezzo4 = value
            End Set
        End Property

        Property Prezzo5 As Nullable(Of Decimal)
            Get
                Return mPrezzo5
            End Get
            Protected Set(ByVal value As Nullable(Of Decimal))
                mPrezzo5 = value
            End Set
        End Property

        Property LockArticolo As StatoLockArticolo
            Get
                Return mLockArticolo
            End Get
            Protected Set(ByVal value As StatoLockArticolo)
                mLockArticolo = value
            End Set
        End Property

        ''' <summary>
        ''' Primary barcode: the first entry of the list, or an empty string when the list is
        ''' missing or empty.
        ''' </summary>
        ReadOnly Property Barcode As String
            Get
                If mListBarcode IsNot Nothing AndAlso mListBarcode.Count > 0 Then
                    Return mListBarcode(0).Barcode
                Else
                    Return ""
                End If
            End Get
        End Property


        ReadOnly Property AliquotaIva As String
            Get
                ' The article's own code is used when set; Nothing and an empty string both fall
                ' back to CFGManager.IVA.
                If mCodiceIva IsNot Nothing AndAlso mCodiceIva <> "" Then
                    Return mCodiceIva
                Else
                    Return CFGManager.IVA
                End If
            End Get
        End Property

        ''' <summary>
        ''' Computed once and cached in mCodiceTipoOrigine, so later changes to the supplier or to
        ''' mTipoModifica do not change the result unless the cache is cleared. Rules: no supplier
        ''' gives R; supplier B with a change from a packing list or an order gives A; supplier B
        ''' otherwise gives B; any other supplier gives N.
        ''' </summary>
        ReadOnly Property TipoCodice As CodiceTipoOrigineArticolo
            Get
                If mCodiceTipoOrigine Is Nothing Then
                    If mCodiceFornitore IsNot Nothing AndAlso mCodiceFornitore <> String.Empty Then
                        If mCodiceFornitore = "B" Then
                            If mTipoModifica = TipoModifica.PackingList OrElse
                            mTipoModifica = TipoModifica.Ordine Then
                                mCodiceTipoOrigine = CodiceTipoOrigineArticolo.A
                            Else
                                mCodiceTipoOrigine = CodiceTipoOrigineArticolo.B
                            End If
                        Else
                            mCodiceTipoOrigine = CodiceTipoOrigineArticolo.N
                        End If
                    Else
                        mCodiceTipoOrigine = CodiceTipoOrigineArticolo.R
                    End If
                End If

                Return mCodiceTipoOrigine.Value
            End Get
        End Property

        ReadOnly Property Fornitore As String
            Get
                Return mCodiceFornitore
            End Get
        End Property

        Public Property Categoria As Integer
            Get
                Return mCategoria
            End Get
            Protected Set(ByVal value As Integer)
                mCategoria = value
            End Set
        End Property

        Protected ReadOnly Property isLoad() As Boolean
            Get
                ' In Visual Basic a Nothing string compares equal to an empty string, so an
                ' article with no id at all also counts as not loaded.
                Return (mIdArticolo <> "")
            End Get
        End Property

        Public Property StampaInStagione As Integer
            Get
                Return mStampaInStagione
            End Get
            Set(ByVal value As Integer)
                mStampaInStagione = value
            End Set
        End Property

        ''' <summary>
        ''' Only when ImportPLComeOutlet is on does this look beyond Prezzo: the value is read once
        ''' through ModificaPrezziManager and cached in mPrezzoOriginale, and blnRicarica = True
        ''' forces a fresh read.
        ''' </summary>
        ReadOnly Property PrezzoOriginaleOutlet(Optional ByVal blnRicarica As Boolean = False) As Decimal
            Get
                If CFGManager.ImportPLComeOutlet Then
                    If Not mPrezzoOriginale.HasValue Or blnRicarica = True Then
                        'Leggiamo l'ultimo prezzo dalla modifica prezzi di Acquisto effettuata
                        Dim mpm As New ModificaPrezziManager
                        Dim prz As Decimal
                        Dim prenotaCanc As Boolean
                        Try
                            prz = mpm.GetUltimoPrezzo(IdArticolo, prenotaCanc)
                            ' The price from the last modification is kept only when prenotaCanc
                            ' comes back True; otherwise the current Prezzo replaces it, and in
                            ' both cases the result is cached.
                            If prenotaCanc = False Then
                                prz = Prezzo
                            End If
                            mPrezzoOriginale = prz
                        Catch ex As Exception
                            ' On a lookup failure the current price is returned but not cached, so
                            ' the next call tries the lookup again.
                            prz = Prezzo
                        End Try
                        Return prz
                    Else
                        Return mPrezzoOriginale
                    End If
                Else
                    Return Prezzo
                End If
            End Get
        End Property

        ''' <summary>
        ''' Same caching scheme as PrezzoOriginaleOutlet, using mSconto; when ImportPLComeOutlet is
        ''' off the discount is 0.
        ''' </summary>
        ReadOnly Property ScontoOutlet(Optional ByVal blnRicarica As Boolean = False) As Integer
            Get
                If CFGManager.ImportPLComeOutlet Then
                    If Not mSconto.HasValue Or blnRicarica = True Then
                        'Leggiamo l'ultima modifica saldi applicata
                        Dim mpm As New ModificaPrezziManager
                        Dim sconto As Integer
                        Dim prenotaCanc As Boolean
                        Try
                            sconto = mpm.GetUltimoSconto(IdArticolo, prenotaCanc)
                            ' Here the flag works the opposite way to the price case: when
                            ' prenotaCanc comes back True the discount is forced to 0 before
                            ' caching.
                            If prenotaCanc = True Then
                                sconto = 0
                            End If
                            mSconto = sconto
                        Catch ex As Exception
                            ' A failed lookup yields 0 without caching, so the next call retries.
                            sconto = 0
                        End Try

                        Return sconto
                    Else
                        Return mSconto.Value
                    End If
                Else
                    Return 0
                End If
            End Get
        End Property

        ''' <summary>
        ''' Counts rows matching this article's code, size and color through the prepared
        ''' comCountArticolo. Anno and Stagione are bound only when appGestioneConStagione is set,
        ''' so the command has to have been built with those parameters under the same setting.
        ''' </summary>
        Public Function CountArticolo() As Integer
            Try
                comCountArticolo.Parameters("@Articolo").Value = Articolo
                comCountArticolo.Parameters("@Taglia").Value = Taglia
                comCountArticolo.Parameters("@Colore").Value = Colore
                If appGestioneConStagione Then
                    comCountArticolo.Parameters("@Anno").Value = Anno
                    comCountArticolo.Parameters("@Stagione").Value = Stagione
                End If
                ' A new connection is opened for each call and closed by Using whether the count
                ' returns or throws.
                Using connDefault As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                    comCountArticolo.Connection = connDefault
                    Return CInt(comCountArticolo.ExecuteScalar)
                End Using
            Catch ex As Exception
                Throw New Exception("Errore nel count dell'Articolo", ex)
            End Try
        End Function

        ''' <summary>
        ''' True when comCountArticoloContinuativo counts at least one matching row; only code, size
        ''' and color are bound, never year or season.
        ''' </summary>
        Public Function EsisteContinuativo() As Boolean
            Try
                comCountArticoloContinuativo.Parameters("@Articolo").Value = Articolo
                comCountArticoloContinuativo.Parameters("@Taglia").Value = Taglia
                comCountArticoloContinuativo.Parameters("@Colore").Value = Colore
                ' The connection comes from getDefaultOpenConnection and is not disposed here,
                ' unlike CountArticolo, which opens and closes its own.
                Dim connDefault As DbConnection = fendalia.common.SQLDatabase.getDefaultOpenConnection
                comCountArticoloContinuativo.Connection = connDefault
                Dim numContinuativi As Integer = CInt(comCountArticoloContinuativo.ExecuteScalar)

                If numContinuativi > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Throw New Exception("Errore nel count dei continuativi per l'Articolo", ex)
            End Try
        End Function

        ''' <summary>
        ''' Same parameter binding and connection handling as CountArticolo, applied to
        ''' comCountArticoliSimili.
        ''' </summary>
        Public Function CountArticoliSimili() As Integer
            Try
                comCountArticoliSimili.Parameters("@Articolo").Value = Articolo
                comCountArticoliSimili.Parameters("@Taglia").Value = Taglia
                comCountArticoliSimili.Parameters("@Colore").Value = Colore
                If appGestioneConStagione Then
                    comCountArticoliSimili.Parameters("@Anno").Value = Anno
                    comCountArticoliSimili.Parameters("@Stagione").Value = Stagione
                End If
                Using connDefault As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                    comCountArticoliSimili.Connection = connDefault
                    Return CInt(comCountArticoliSimili.ExecuteScalar)
                End Using
            Catch ex As Exception
                Throw New Exception("Errore nel count degli articoli simili all'Articolo dato", ex)
            End Try
        End Function

        ''' <summary>
        ''' Resolves code, size and color (plus year and season when season management is on) to an
        ''' article id; on success sets mIdArticolo, mTipo and mCaricatoDaDB, on failure clears the
        ''' id and the loaded flag. Stato is used only for a second attempt.
        ''' </summary>
        Public Function Esiste(Optional ByVal Stato As StatoArticolo = StatoArticolo.Visibile) As Boolean
            Dim uCommand As DbCommand
            Dim uReader As DbDataReader = Nothing
            Dim trovato As Boolean
            ' Code, size and color must all be non-empty; otherwise no query runs and the article
            ' is marked as not found.
            If mArticolo <> "" And mTaglia <> "" And mColore <> "" Then
                Try
                    ' Split articles (Tipo Spezzato) are excluded, and ORDER BY DataIns DESC puts
                    ' the newest rows first, which the row loop below relies on.
                    Dim query As String = " SELECT IdArticolo,Tipo FROM Articolo WHERE (Articolo = @Articolo) AND (Taglia = @Taglia) AND (Colore = @Colore) AND (Articolo.Stato=@StatoArticolo) " &
                                " AND (Articolo.Tipo<>@TipoDiverso) "

                    If appGestioneConStagione Then
                        query &= " AND (Articolo.Anno=@Anno) AND (Articolo.Stagione=@Stagione)"
                    End If
                    query &= " ORDER BY DataIns DESC"
                    uCommand = MyCastDB.NuovoCommand(query)
                    uCommand.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", tipiDati.Testo, 50))
                    uCommand.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", tipiDati.Testo, 10))
                    uCommand.Parameters.Add(MyCastDB.NuovoParametro("@Colore", tipiDati.Testo, 10))
                    uCommand.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", tipiDati.Testo, 10))
                    uCommand.Parameters.Add(MyCastDB.NuovoParametro("@TipoDiverso", tipiDati.Testo, 10))

                    If appGestioneConStagione Then
                        uCommand.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 10))
                        uCommand.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 10))
                    End If

                    ' The first query uses the visible state whatever Stato was passed.
                    uCommand.Parameters("@StatoArticolo").Value = StatoArticolo2String(StatoArticolo.Visibile)
                    uCommand.Parameters("@TipoDiverso").Value = TipoArticolo2String(TipoArticolo.Spezzato)
                    uCommand.Parameters("@Articolo").Value = Articolo
                    uCommand.Parameters("@Taglia").Value = Taglia
                    uCommand.Parameters("@Colore").Value = Colore
                    If appGestioneConStagione Then
                        uCommand.Parameters("@Anno").Value = Anno
                        uCommand.Parameters("@Stagione").Value = Me.Stagione
                    End If

                    Try
                        'Il tipo spezzato viene escluso dalla query: deve essere caricato da magazzino
                        Using connDefault As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                            uCommand.Connection = connDefault
                            uReader = uCommand.ExecuteReader
                            ' The query is rerun with the requested state only when no visible row
                            ' exists and a state other than Visibile was requested; asking for
                            ' Visibile never causes a second query.
                            If uReader.HasRows = False AndAlso Stato <> StatoArticolo.Visibile Then
                                uReader.Close()
                                uCommand.Parameters("@StatoArticolo").Value = StatoArticolo2String(Stato)
                                uReader = uCommand.ExecuteReader
                            End If
                            If uReader.HasRows = False Then
                                mCaricatoDaDB = False
                                mIdArticolo = ""
                                trovato = False
                            Else
                                Dim id As String = ""
                                Dim tipoStr As String = mTipo.ToString

                                ' Rows arrive newest first. If a row carries the id already held
                                ' in mIdArticolo, that id is kept and the loop stops; otherwise
                                ' each row overwrites id and tipoStr, so without a match the
                                ' oldest row wins. E.g. rows X, Y, Z with current id Y keep Y;
                                ' with no current id the result is Z.
                                While uReader.Read
                                    If mIdArticolo Is Nothing OrElse mIdArticolo <> CStr(uReader("IdArticolo")) Then
                                        id = uReader("IdArticolo")
                                        tipoStr = uReader("Tipo")
                                    Else

                                        id = mIdArticolo
                                        tipoStr = uReader("Tipo")
                                        Exit While
                                    End If

                                End While

                                ' The type of the chosen row replaces mTipo through
                                ' String2TipoArticolo, and the article is flagged as loaded from
                                ' the database.
                                mCaricatoDaDB = True
                                mIdArticolo = id
                                mTipo = String2TipoArticolo(tipoStr)
                                trovato = True
                            End If
                            uReader.Close()
                            uReader = Nothing
                        End Using
                    Catch ex As Exception
                        Throw New Exception("Errore nel controllo esistenza articolo", ex)
                    Finally
                        ' Closes the reader when an exception left it open; on the normal path it
                        ' was already closed and set to Nothing.
                        If Not uReader Is Nothing Then
                            If uReader.IsClosed = False Then
                                uReader.Close()
                            End If
                        End If
                    End Try

                Catch uExc As Exception
                    Throw New Exception("Errore nel controllo esistenza articolo", uExc)
                End Try
            Else
                mCaricatoDaDB = False
                mIdArticolo = ""
                trovato = False
            End If
            Return trovato
        End Function

    End Class

End Class

End Namespace
