' Spezzato.Init builds four parameterized commands on the Spezzato table: load by ID, load by
' article and category, insert and update. Callers only set their values and execute them.
' Articolo keeps each article attribute in private fields and converts its enums to and from
' member names with shared helpers. Its constructors either assemble a new article from explicit
' values or load one by ID or by Articolo, Taglia and Colore. Two constructors delegate to the
' full one, which assigns the fields, derives defaults, runs Init, and only then performs the
' continuativo and existence checks.
Namespace Manager
    Partial Public Class ArticoliManager
        Partial Public Class Spezzato
            Implements ICloneable
#Region " Declarations "
#Region "Commands"
            ' DB Command
#Region " comCaricaSpezzato "
#End Region
#Region " comNuovoSpezzato "

#End Region
#Region " comAggiornaSpezzato "

#End Region
#Region " comCaricaDaCategoria "
#End Region
#End Region
#End Region

#Region " Methods "
#Region " Private "
            ''' <summary>
            ''' Builds every Spezzato command for this instance. Each parameter gets its name, type
            ''' and size 50 here, so executing code only assigns values. Any of the commands used
            ''' before Init runs is still unset.
            ''' </summary>
            Private Sub Init()
                Dim strSQL As String
                strSQL = " SELECT * " _
                          & "FROM Spezzato " _
                          & "WHERE (IDSpezzato = @IDSpezzato)"
                ' Returns the rows whose IDSpezzato equals the bound integer. SELECT * means
                ' readers get every column of the table.
                comCaricaSpezzato = MyCastDB.NuovoCommand(strSQL)
                comCaricaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@IDSpezzato", MyCastDB.TipiDati.Intero, 50))


                strSQL = " SELECT * " _
                         & "FROM Spezzato " _
                         & "WHERE (IDArticolo = @IDArticolo) AND (Categoria = @Categoria)"
                comCaricaDaCategoria = MyCastDB.NuovoCommand(strSQL)
                ' @IDArticolo is bound as text, while spezzato IDs and categories are integers.
                ' Values assigned before execution must match these types.
                comCaricaDaCategoria.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.TipiDati.Testo, 50))
                comCaricaDaCategoria.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", MyCastDB.TipiDati.Intero, 50))


                ' The INSERT supplies IDSpezzato explicitly, so the caller must provide the new
                ' ID. It writes UserIns and DataIns but not UserMod or DataMod; the UPDATE below
                ' does the reverse, so insertion audit data is never overwritten.
                strSQL = "INSERT INTO Spezzato (" _
                        & "IDSpezzato, " _
                        & "IDArticolo, " _
                        & "Descrizione, " _
                        & "Costo, " _
                        & "Prezzo, " _
                        & "Prezzo1, " _
                        & "Prezzo2, " _
                        & "Prezzo3, " _
                        & "Prezzo4, " _
                        & "Prezzo5, " _
                        & "Quantita, " _
                        & "Categoria, " _
                        & "UserIns, " _
                        & "DataIns" _
                        & ") Values (@IDSpezzato, @IDArticolo,@Descrizione, @Costo, @Prezzo, @Prezzo1, @Prezzo2, @Prezzo3, @Prezzo4, @Prezzo5, @Quantita, @Categoria, @UserIns, @DataIns)"


                comNuovoSpezzato = MyCastDB.NuovoCommand(strSQL)
                ' Parameters are added in the same order as the VALUES placeholders. Keep both
                ' lists aligned when adding a column, because providers that bind by position
                ' ignore the names.
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@IDSpezzato", MyCastDB.TipiDati.Intero, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.TipiDati.Testo, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.TipiDati.Testo, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Costo", MyCastDB.TipiDati.Decimale, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.TipiDati.Decimale, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo1", MyCastDB.TipiDati.Decimale, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo2", MyCastDB.TipiDati.Decimale, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo3", MyCastDB.TipiDati.Decimale, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo4", MyCastDB.TipiDati.Decimale, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo5", MyCastDB.TipiDati.Decimale, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Quantita", MyCastDB.TipiDati.Decimale, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", MyCastDB.TipiDati.Intero, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.TipiDati.Testo, 50))
                comNuovoSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.TipiDati.Data, 50))

                ' Every column except IDSpezzato, UserIns and DataIns is rewritten. The row is
                ' chosen solely by IDSpezzato.
                strSQL = "UPDATE Spezzato SET IDArticolo=@IDArticolo, " _
                          & " Descrizione=@Descrizione, " _
                          & "Costo=@Costo, " _
                          & " Prezzo=@Prezzo, " _
                          & " Prezzo1=@Prezzo1, " _
                          & " Prezzo2=@Prezzo2, " _
                          & " Prezzo3=@Prezzo3, " _
                          & "Prezzo4=@Prezzo4, " _
                          & " Prezzo5=@Prezzo5, " _
                          & " Quantita=@Quantita, " _
                          & "Categoria=@Categoria, " _
                          & "UserMod=@UserMod, " _
                          & "DataMod=@DataMod " _
                          & " WHERE IDSpezzato=@IDSpezzato"
                comAggiornaSpezzato = MyCastDB.NuovoCommand(strSQL)
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.TipiDati.Testo, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.TipiDati.Testo, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Costo", MyCastDB.TipiDati.Decimale, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.TipiDati.Decimale, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo1", MyCastDB.TipiDati.Decimale, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo2", MyCastDB.TipiDati.Decimale, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo3", MyCastDB.TipiDati.Decimale, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo4", MyCastDB.TipiDati.Decimale, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo5", MyCastDB.TipiDati.Decimale, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Quantita", MyCastDB.TipiDati.Decimale, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", MyCastDB.TipiDati.Intero, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.TipiDati.Testo, 50))
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.TipiDati.Data, 50))
                ' @IDSpezzato is added last because its placeholder is the last one in the SQL,
                ' inside the WHERE clause. Moving it would break binding by position.
                comAggiornaSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@IDSpezzato", MyCastDB.TipiDati.Intero, 50))
            End Sub
#End Region
#End Region
        End Class

        Partial Public Class Articolo
            Implements ICloneable


            Private strChiave_Log As String = "Articolo"

            ''' <summary>
            ''' Stored as the continuativo value whenever EsisteContinuativo reports true in the
            ''' full constructor, overriding the value passed in.
            ''' </summary>
            Private strCONTINUATIVO As String = "Y"

#Region " Declarations "

#Region "Variables"
            Private testNomeCampoRicerca As String


            Private mIdArticolo As String
            Private mArticolo As String
            Private mTaglia As String
            Private mColore As String
            Private mDescrizione As String
            Private mGruppo As String
            Private mFamiglia As String
            Private mSesso As String
            Private mLinea As String
            Private mTipologia As String
            Private mContinuativo As String
            Private mFascia As String
            Private mReparto As String
            Private mTema As String
            Private mOccasione As String

            Private mCosto As Decimal?

            ''' <summary>
            ''' Starts equal to the cost passed to the full constructor.
            ''' </summary>
            Private mCMP As Decimal?

            Private mPrezzo As Decimal?
            Private mStato As StatoArticolo
            Private mTipo As TipoArticolo
            Private mPrezzo1 As Decimal?
            Private mPrezzo2 As Decimal?
            Private mPrezzo3 As Decimal?
            Private mPrezzo4 As Decimal?
            Private mPrezzo5 As Decimal?
            Private mDataUltimoPrezzo As Date

            Private mAnno As String
            Private mStagione As String
            Private mNumStagione As String
            Private mCollezione As String
            Private mMarchio As String
            Private mUscita As String
            Private mAzione As String
            Private mDataIns As Date
            Private mUserIns As String
            Private mDataMod As Date
            Private mUserMod As String
            Private mStatoPrezzo As StatoPrezzoArticolo
            Private mLockArticolo As StatoLockArticolo
            Private mCategoria As Integer
            ''' <summary>
            ''' Always created by the full constructor. It holds the barcode passed in, or stays
            ''' empty when that barcode is Nothing.
            ''' </summary>
            Private mListBarcode As List(Of BarcodeManager.Barcode)
            Private mTipoModifica As TipoModifica
            Private mCaricatoDaDB As Boolean
            ''' <summary>
            ''' Starts Aperto like mStatoPrezzo. Only the constructor that takes
            ''' appStatoPrezzoClient sets it differently.
            ''' </summary>
            Private mStatoPrezzoClient As StatoPrezzoArticolo
            ''' <summary>
            ''' The full constructor only ever leaves 0 or 1 here.
            ''' </summary>
            Private mStampaInStagione As Integer
            Private mPrezzoOriginale As Decimal?
            Private mSconto As Integer?
            ''' <summary>
            ''' Falls back to CFGManager.IVA when the constructor receives Nothing or an empty
            ''' string.
            ''' </summary>
            Private mCodiceIva As String = Nothing
            ''' <summary>
            ''' Nullable: set directly when an origin is passed, otherwise derived from supplier
            ''' code and modification kind.
            ''' </summary>
            Private mCodiceTipoOrigine As CodiceTipoOrigineArticolo? = Nothing
            Private mCodiceFornitore As String = Nothing
            Private mModello As String = Nothing
            Private mComposizione As String = Nothing
            Private mNote1 As String = Nothing
            Private mNote2 As String = Nothing
            Private mUm As String = Nothing
#End Region

#Region "Commands"
            Dim tmpArticolo As Articolo
            ' DB Command
#Region " comCountArticolo "

            Private comCountArticolo As Data.Common.DbCommand

#End Region
#Region " comCountArticoliSimili "

            Private comCountArticoliSimili As System.Data.Common.DbCommand

#End Region
#Region " comInsertArticolo "

            Private comInsertArticolo As Data.Common.DbCommand

#End Region
#Region " comCercaIdArticolo "

            Private comCercaIdArticolo As Data.Common.DbCommand

#End Region
#Region " comGetArticolo "

            Private comGetArticolo As Data.Common.DbCommand

#End Region
#Region " comGetArticoloFromId "

            Private comGetArticoloFromId As Data.Common.DbCommand

#End Region
#Region " comGetArticoloFromArtTgCol "

            Private comGetArticoloFromArtTgCol As Data.Common.DbCommand

#End Region
#Region " comGetArticoliFromBarcode "

            Private comGetArticoliFromBarcode As Data.Common.DbCommand

#End Region
#Region " comGetArticoliConStato "

            Private comGetArticoliConStato As Data.Common.DbCommand
#End Region
#Region " comSetAnnoStagioneArticolo "

            Private comSetAnnoStagioneArticolo As Data.Common.DbCommand

#End Region
#Region " comSetStatoArticolo "

            Private comSetStatoArticolo As Data.Common.DbCommand

#End Region
#Region " comSetStatoPrezzoArticolo "

            Private comSetStatoPrezzoArticolo As Data.Common.DbCommand

#End Region
#Region " comSetLockArticolo "

            Private comSetLockArticolo As Data.Common.DbCommand

#End Region
#Region " comSetContinuativo "

            Private comSetContinuativo As Data.Common.DbCommand

#End Region
#Region " comSetTipoCodiceDaFornitoreArticolo "

            Private comSetTipoCodiceDaFornitoreArticolo As Data.Common.DbCommand

#End Region
#Region " comUpdateSingoloArticolo "

            Private comUpdateSingoloArticolo As Data.Common.DbCommand

#End Region
#Region " comCercaPerCambioAnnoStagione "

            Private comCercaPerCambioAnnoStagione As Data.Common.DbCommand

#End Region
#End Region 'Commands


#End Region
            ''' <summary>
            ''' Enum.GetName returns Nothing instead of throwing for a value with no named member.
            ''' An out-of-range number therefore yields Nothing, not the wrapped exception.
            ''' </summary>
            Public Shared Function TipoModifica2String(ByVal valApp As TipoModifica) As String
                Try
                    Return System.Enum.GetName(GetType(TipoModifica), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da StatoTipoModifica a Stringa", ex)
                End Try
            End Function

            ''' <summary>
            ''' Enum.Parse is case-sensitive and also accepts numeric strings. For example, "2"
            ''' gives PackingList, the third member counting from 0, while "packinglist" throws.
            ''' Nothing, empty or unknown input is rethrown as a generic Exception with the original
            ''' as inner exception.
            ''' </summary>
            Public Shared Function String2TipoModifica(ByVal valApp As String) As TipoModifica
                Try
                    Return [Enum].Parse(GetType(TipoModifica), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da Stringa a StatoTipoModifica", ex)
                End Try
            End Function
            Public Shared Function StatoLockArticolo2String(ByVal valApp As StatoLockArticolo) As String
                Try
                    Return System.Enum.GetName(GetType(StatoLockArticolo), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da StatoLockArticolo a Stringa", ex)
                End Try
            End Function

            ''' <summary>
            ''' Parses as the other helpers do: "Bloccato" gives Bloccato, "1" gives Bloccato,
            ''' "bloccato" throws.
            ''' </summary>
            Public Shared Function String2StatoLockArticolo(ByVal valApp As String) As StatoLockArticolo
                Try
                    Return [Enum].Parse(GetType(StatoLockArticolo), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da Stringa a StatoLockArticolo", ex)
                End Try
            End Function
            Public Shared Function StatoArticolo2String(ByVal valApp As StatoArticolo) As String
                Try
                    Return System.Enum.GetName(GetType(StatoArticolo), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da StatoArticolo a Stringa", ex)
                End Try
            End Function

            Public Shared Function String2StatoArticolo(ByVal valApp As String) As StatoArticolo
                Try
                    Return [Enum].Parse(GetType(StatoArticolo), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da Stringa a StatoArticolo", ex)
                End Try
            End Function
            Public Shared Function TipoArticolo2String(ByVal valApp As TipoArticolo) As String
                Try
                    Return System.Enum.GetName(GetType(TipoArticolo), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da TipoArticolo a Stringa", ex)
                End Try
            End Function

            Public Shared Function String2TipoArticolo(ByVal valApp As String) As TipoArticolo
                Try
                    Return [Enum].Parse(GetType(TipoArticolo), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da Stringa a TipoArticolo", ex)
                End Try
            End Function
            Public Shared Function StatoPrezzoArticolo2String(ByVal valApp As StatoPrezzoArticolo) As String
                Try
                    Return System.Enum.GetName(GetType(StatoPrezzoArticolo), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da StatoPrezzoArticolo a Stringa", ex)
                End Try
            End Function

            Public Shared Function String2StatoPrezzoArticolo(ByVal valApp As String) As StatoPrezzoArticolo
                Try
                    Return [Enum].Parse(GetType(StatoPrezzoArticolo), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da stringa a StatoPrezzoArticolo", ex)
                End Try
            End Function

            ''' <summary>
            ''' Parsing is case-sensitive, so "R" gives R but "r" ends in the wrapped exception.
            ''' </summary>
            Public Shared Function String2CodiceTipoOrigineArticolo(ByVal valApp As String) As CodiceTipoOrigineArticolo
                Try
                    Return [Enum].Parse(GetType(CodiceTipoOrigineArticolo), valApp)
                Catch ex As Exception
                    Throw New Exception("Errore nella conversione da Stringa a CodiceTipoOrigineArticolo", ex)
                End Try
            End Function

            ''' Stato dell'articolo, scritto nel DB col nome.
            Public Enum StatoArticolo
                ''' <summary>
                ''' Member names are the stored values. Renaming one makes String2StatoArticolo fail
                ''' on rows saved with the old name.
                ''' </summary>
                Visibile
                Invisibile
                Eliminato
                Cancellato
                NonValido
            End Enum

            ''' Aperto: prezzi e costi aggiornabili dalle importazioni; Chiuso: bloccati.
            Public Enum StatoPrezzoArticolo
                Aperto
                Chiuso
            End Enum

            Public Enum StatoLockArticolo
                ''' <summary>
                ''' New articles built by the full constructor start Editabile.
                ''' </summary>
                Editabile
                Bloccato
            End Enum

            ''' Intero: articolo venduto intero; Completo: articolo padre dei suoi spezzati; Spezzato: parte di un completo.
            Public Enum TipoArticolo
                Intero
                Completo
                Spezzato
            End Enum

            ''' Da dove arriva la modifica dell'articolo.
            Public Enum TipoModifica
                Anagrafica
                Ordine
                PackingList
                Altro
            End Enum

            ''' Codice di origine (TipoCodice): A e B da ordine/packing list del fornitore B, N da altro
            ''' fornitore, R senza fornitore.
            Public Enum CodiceTipoOrigineArticolo
                A
                B
                N
                R
            End Enum

#Region "Metodi Contruttori"

#Region " Costruttori "
            ''' <summary>
            ''' Come il costruttore completo senza codice IVA, fornitore e origine: l'IVA è quella
            ''' configurata e l'origine si ricava dal tipo di modifica.
            ''' </summary>
            Public Sub New(ByVal tmpBarcode As BarcodeManager.Barcode, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Descrizione As String, ByVal Gruppo As String, ByVal Famiglia As String, ByVal Sesso As String, ByVal Linea As String, ByVal Tipologia As String, ByVal Continuativo As String, ByVal Fascia As String, ByVal Reparto As String, ByVal Tema As String, ByVal Occasione As String, ByVal Costo As Decimal?, ByVal Prezzo As Decimal?, ByVal Stato As StatoArticolo, ByVal Tipo As TipoArticolo, ByVal Anno As String, ByVal Azione As String, ByVal Collezione As String, ByVal Marchio As String, ByVal NumStagione As String, ByVal Prezzo1 As Decimal?, ByVal prezzo2 As Decimal?, ByVal prezzo3 As Decimal?, ByVal prezzo4 As Decimal?, ByVal prezzo5 As Decimal?, ByVal stagione As String, ByVal uscita As String, ByVal DataUltimoPrezzo As Date, ByVal appTipoModifica As TipoModifica, Optional ByVal blnControllaEsiste As Boolean = True, Optional ByVal blnStampaInStagione As Integer = 0)
                ' Passes Nothing for IVA code, supplier code and origin. The full constructor then
                ' uses CFGManager.IVA and derives the origin via setTipoOrigineDaFornitore from
                ' the modification kind alone. Modello, composizione, notes and unit default to
                ' "".
                Me.New(tmpBarcode, Articolo, Taglia, Colore, Descrizione, Gruppo, Famiglia, Sesso, Linea, Tipologia, Continuativo, Fascia, Reparto, Tema, Occasione, Costo, Prezzo, Stato, Tipo, Anno, Azione, Collezione, Marchio, NumStagione, Prezzo1, prezzo2, prezzo3, prezzo4, prezzo5, stagione, uscita, DataUltimoPrezzo, Nothing, Nothing, Nothing, appTipoModifica, blnControllaEsiste, blnStampaInStagione)
            End Sub

            ''' <summary>
            ''' Order matters here. Fields come first, then derived defaults, then Init, then the
            ''' continuativo lookup and the optional Esiste check. The ID and audit fields are
            ''' cleared, so the result describes an article not yet identified in the database.
            ''' </summary>
            Public Sub New(ByVal tmpBarcode As BarcodeManager.Barcode, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Descrizione As String, ByVal Gruppo As String, ByVal Famiglia As String, ByVal Sesso As String, ByVal Linea As String, ByVal Tipologia As String, ByVal Continuativo As String, ByVal Fascia As String, ByVal Reparto As String, ByVal Tema As String, ByVal Occasione As String, ByVal Costo As Decimal?, ByVal Prezzo As Decimal?, ByVal Stato As StatoArticolo, ByVal Tipo As TipoArticolo, ByVal Anno As String, ByVal Azione As String, ByVal Collezione As String, ByVal Marchio As String, ByVal NumStagione As String, ByVal Prezzo1 As Decimal?, ByVal prezzo2 As Decimal?, ByVal prezzo3 As Decimal?, ByVal prezzo4 As Decimal?, ByVal prezzo5 As Decimal?, ByVal stagione As String, ByVal uscita As String, ByVal DataUltimoPrezzo As Date, ByVal codiceIva As String, ByVal codiceFornitore As String, ByVal codiceOrigine As CodiceTipoOrigineArticolo?, ByVal appTipoModifica As TipoModifica, Optional ByVal blnControllaEsiste As Boolean = True, Optional ByVal blnStampaInStagione As Integer = 0, Optional ByVal appModello As String = "", Optional ByVal appComposizione As String = "", Optional ByVal appNote1 As String = "", Optional ByVal appNote2 As String = "", Optional ByVal appUm As String = "")

                setArticolo = Articolo
                setTaglia = Taglia
                setColore = Colore
                Me.Descrizione = Descrizione
                Me.Gruppo = Gruppo
                Me.Famiglia = Famiglia
                Me.Sesso = Sesso
                Me.Linea = Linea
                Me.Tipologia = Tipologia
                Me.Fascia = Fascia
                Me.Reparto = Reparto
                Me.Tema = Tema
                Me.Occasione = Occasione
                setCosto = Costo
                setPrezzo = Prezzo
                mStato = Stato
                mTipo = Tipo
                Me.Anno = Anno
                Me.Azione = Azione
                Me.Collezione = Collezione
                Me.Marchio = Marchio
                Me.NumStagione = NumStagione
                Me.Prezzo1 = Prezzo1
                Me.Prezzo2 = prezzo2
                Me.Prezzo3 = prezzo3
                Me.Prezzo4 = prezzo4
                Me.Prezzo5 = prezzo5
                Me.Stagione = stagione
                Me.Uscita = uscita

                ' New articles start in category 0.
                Categoria = 0

                mIdArticolo = Nothing
                mUserIns = Nothing
                UserMod = Nothing
                ' Assigning Nothing to a Date field stores Date.MinValue, not a null.
                mDataIns = Nothing
                DataMod = Nothing
                mDataUltimoPrezzo = DataUltimoPrezzo
                mCMP = Costo

                mCodiceIva = If(codiceIva Is Nothing OrElse codiceIva = "", CFGManager.IVA, codiceIva)

                mStatoPrezzo = StatoPrezzoArticolo.Aperto
                mStatoPrezzoClient = StatoPrezzoArticolo.Aperto

                Me.LockArticolo = StatoLockArticolo.Editabile

                ' The list is never Nothing after construction, even without a barcode.
                mListBarcode = New List(Of BarcodeManager.Barcode)
                If Not tmpBarcode Is Nothing Then
                    mListBarcode.Add(tmpBarcode)
                End If

                mTipoModifica = appTipoModifica
                mCodiceFornitore = codiceFornitore

                ' An explicit origin wins. Otherwise the origin is derived from mCodiceFornitore
                ' and mTipoModifica, which is why both are assigned just above.
                If Not codiceOrigine.HasValue Then
                    mCodiceTipoOrigine = setTipoOrigineDaFornitore(mCodiceFornitore, mTipoModifica)

                Else
                    mCodiceTipoOrigine = codiceOrigine
                End If


                ' Runs only after all fields passed in are assigned and before the existence
                ' checks below.
                Init()

                ' When EsisteContinuativo is true, the stored value is strCONTINUATIVO regardless
                ' of the Continuativo argument.
                If Me.EsisteContinuativo Then
                    mContinuativo = strCONTINUATIVO
                Else
                    mContinuativo = Continuativo
                End If

                ' Clamps the argument to 0 or 1: -3 gives 0 and 5 gives 1. With 0, the field ends
                ' at 0 either way, since the Continuativo test only chooses whether 0 is assigned
                ' or the default 0 is kept.
                If blnStampaInStagione < 0 Then
                    mStampaInStagione = 0
                ElseIf blnStampaInStagione > 0 Then
                    mStampaInStagione = 1
                ElseIf Continuativo <> "" Then
                    mStampaInStagione = blnStampaInStagione
                End If

                mModello = appModello
                mComposizione = appComposizione
                mNote1 = appNote1
                mNote2 = appNote2
                mUm = appUm

                ' The result of Esiste is not used here; the check runs with
                ' StatoArticolo.Visibile.
                If blnControllaEsiste = True Then
                    Esiste(StatoArticolo.Visibile)
                End If

            End Sub

            Public Sub New(ByVal tmpBarcode As BarcodeManager.Barcode, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Descrizione As String, ByVal Gruppo As String, ByVal Famiglia As String, ByVal Sesso As String, ByVal Linea As String, ByVal Tipologia As String, ByVal Continuativo As String, ByVal Fascia As String, ByVal Reparto As String, ByVal Tema As String, ByVal Occasione As String, ByVal Costo As Decimal?, ByVal Prezzo As Decimal?, ByVal Stato As StatoArticolo, ByVal Tipo As TipoArticolo, ByVal Anno As String, ByVal Azione As String, ByVal Collezione As String, ByVal Marchio As String, ByVal NumStagione As String, ByVal Prezzo1 As Decimal?, ByVal prezzo2 As Decimal?, ByVal prezzo3 As Decimal?, ByVal prezzo4 As Decimal?, ByVal prezzo5 As Decimal?, ByVal stagione As String, ByVal uscita As String, ByVal DataUltimoPrezzo As Date, ByVal codiceIVA As String, ByVal codiceFornitore As String, ByVal codiceTipoOrigine As CodiceTipoOrigineArticolo?, ByVal appTipoModifica As TipoModifica, ByVal appStatoPrezzoClient As StatoPrezzoArticolo, ByVal blnStampaInStagione As Integer, Optional ByVal appModello As String = "", Optional ByVal appComposizione As String = "", Optional ByVal appNote1 As String = "", Optional ByVal appNote2 As String = "", Optional ByVal appUm As String = "")

                ' Passes False for blnControllaEsiste, so this path never runs the Esiste check.
                Me.New(tmpBarcode, Articolo, Taglia, Colore, Descrizione, Gruppo, Famiglia, Sesso, Linea, Tipologia, Continuativo, Fascia, Reparto, Tema, Occasione, Costo, Prezzo, Stato, Tipo, Anno, Azione, Collezione, Marchio, NumStagione, Prezzo1, prezzo2, prezzo3, prezzo4, prezzo5, stagione, uscita, DataUltimoPrezzo, codiceIVA, codiceFornitore, codiceTipoOrigine, appTipoModifica, False, blnStampaInStagione, appModello, appComposizione, appNote1, appNote2, appUm)


                ' Must come after the chained call, which has just set mStatoPrezzoClient to
                ' Aperto.
                mStatoPrezzoClient = appStatoPrezzoClient
            End Sub

            ''' <summary>
            ''' Loads by ID. Init first, then rilevaDB and Esiste, both restricted to
            ''' StatoArticolo.Visibile.
            ''' </summary>
            Public Sub New(ByVal strIdArticolo As String)
                Init()

                mIdArticolo = strIdArticolo

                rilevaDB(StatoArticolo.Visibile)
                Esiste(StatoArticolo.Visibile)
            End Sub

            ''' <summary>
            ''' The code fields are assigned directly rather than through the set members. cercaDB
            ''' runs only when Esiste returns True; otherwise just code, anno and stagione are
            ''' filled.
            ''' </summary>
            Public Sub New(ByVal strArticolo As String, ByVal strTaglia As String, ByVal strColore As String, Optional ByVal anno As String = "", Optional ByVal stagione As String = "")
                Init()

                mArticolo = strArticolo
                mTaglia = strTaglia
                mColore = strColore

                mAnno = anno
                Me.Stagione = stagione
                If Esiste(StatoArticolo.Visibile) Then
                    cercaDB(StatoArticolo.Visibile)
                End If
            End Sub

            ''' <summary>
            ''' Same sequence as the ID-only constructor, but both rilevaDB and Esiste use the state
            ''' given by the caller.
            ''' </summary>
            Public Sub New(ByVal strIdArticolo As String, ByVal Stato As StatoArticolo)
                Init()
                mIdArticolo = strIdArticolo

                rilevaDB(Stato)
                Esiste(Stato)

            End Sub

            ''' <summary>
            ''' Runs only Init. Every other field keeps its default (Nothing, 0 or the declared
            ''' initializer).
            ''' </summary>
            Protected Sub New()
                Init()

            End Sub
#End Region 'Costruttori

#End Region

            ''' dialogResult arriva a -1 e il gestore lo imposta (0 o più) per rispondere.
            Public Delegate Sub ArticoloModificatoEventHandler(ByRef dialogResult As Integer, ByVal ArtNuovo As Articolo, ByVal ArtVecchio As Articolo, ByRef ShiftPremuto As Boolean)
            ''' <summary>
            ''' Handlers receive the new and the old article. dialogResult and ShiftPremuto are
            ''' ByRef so a handler can pass its answer back to the code raising the event.
            ''' </summary>
            Public Event ArticoloModificato As ArticoloModificatoEventHandler

            ''' <summary>
            ''' Dim at class level declares a private instance field, as does
            ''' comCountArticoloContinuativo below.
            ''' </summary>
            Dim appGestioneConStagione As Boolean

            Dim comCountArticoloContinuativo As System.Data.Common.DbCommand

        End Class
    End Class
End Namespace
