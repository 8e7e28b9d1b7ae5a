' Builds barcode strings for articles according to the configured barcode type, and reads the
' article list that documents work with. getBarcode either composes a code from article code,
' size, colour or season padded to configured widths, or takes a value from the barcode counter,
' which type 3 turns into an EAN-13 through the nested EAN class. getArticoli runs one SQL query
' over the catalogue and document-line tables and turns each row into a nested Articolo, deriving
' the discount when none is stored. Articolo holds the row's values, and its shop-aware price
' overloads can replace the stored prices with price-list values when configuration asks for it.
Imports System.Data.Common
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

Public Class DocumentiManager

    ''' <summary>
    ''' Only type 0 uses colore and only type 2 uses Stagione; types 1 and 3 ignore all four
    ''' arguments. Every result is capped at LunghezzaMaxBarcode by the check after the Select.
    ''' </summary>
    Public Shared Function getBarcode(codice As String, taglia As String, colore As String, Stagione As String) As String
        Dim BarcodeStr As String = ""
        Select Case CFGManager.TipoBarcode
            Case 0 'this normally is the article code in order to recognize existing or new item position on dpt while scanning
                ' The code is padded with zeros on the right, and size and colour on the left:
                ' with widths 6, 3 and 3, codice AB1, taglia 4 and colore 12 give AB1000004012. A
                ' value already longer than its width is kept whole and shifts the parts after it.
                BarcodeStr = codice.PadRight(CFGManager.LunghezzaMaxCodiceArticolo, "0").ToString & taglia.PadLeft(CFGManager.LunghezzaMaxTG, "0").ToString & colore.PadLeft(CFGManager.LunghezzaMaxCOL, "0").ToString
                ' Adds zeros on the left up to the overall width; with width 13 the example
                ' becomes 0AB1000004012.
                BarcodeStr = BarcodeStr.PadLeft(CFGManager.LunghezzaMaxBarcode, "0")
            Case 1
                'parallel progressive barcode
                BarcodeStr = ContatoreManager.getInstance.getStrContatore(SQLDatabase.getDefaultOpenConnection, "CodiceBarcode", "", "")
                ' Adds zeros on the left of the counter text up to the overall width, so 57 with
                ' width 13 becomes 0000000000057.
                BarcodeStr = BarcodeStr.PadLeft(CFGManager.LunghezzaMaxBarcode, "0")
            Case 2
                BarcodeStr = codice.PadRight(CFGManager.LunghezzaMaxCodiceArticolo, "0").ToString
                ' Size and season are appended unpadded, so the length varies with them: with code
                ' width 6, AB1 plus 4 plus AI gives AB10004AI before the left padding.
                BarcodeStr = BarcodeStr & taglia & Stagione
                BarcodeStr = BarcodeStr.PadLeft(CFGManager.LunghezzaMaxBarcode, "0")
            Case 3 'EAN13
                ' Uses the same counter as type 1. There is no padding here because GetEAN13 fixes
                ' the length at 13 itself.
                BarcodeStr = ContatoreManager.getInstance.getStrContatore(SQLDatabase.getDefaultOpenConnection, "CodiceBarcode", "", "")
                BarcodeStr = EAN.GetEAN13(BarcodeStr)
            Case Else
                ' Any other TipoBarcode value stops barcode creation with an exception instead of
                ' returning an empty code.
                Throw New Exception("Tipo di barcode non gestito")
        End Select
        ' Applies to every type: an over-long result keeps only its leftmost LunghezzaMaxBarcode
        ' characters.
        If BarcodeStr.Length > CFGManager.LunghezzaMaxBarcode Then
            BarcodeStr = BarcodeStr.Substring(0, CFGManager.LunghezzaMaxBarcode)
        End If
        Return BarcodeStr
    End Function

    ''' <summary>
    ''' Lists catalogue articles plus document lines whose article is not in the catalogue. If
    ''' reading fails, the error is logged and passed to the caller.
    ''' </summary>
    Public Shared Function getArticoli() As List(Of DocumentiManager.Articolo)
        Dim ris As New List(Of DocumentiManager.Articolo)

        Dim clsDocumentiDataContext As New DocumentiDataContext
        Dim mpManager As New DorvoRio.Manager.ModificaPrezziManager


        ' The first branch joins each catalogue article to its barcodes, so an article with
        ' several barcode rows appears once per barcode and one with none gets a null barcode. The
        ' Prezzi subquery keeps, for each article, only the ModificaPrezzi row with the highest
        ' ID. The second branch adds document lines whose article, size, colour, year and season
        ' match no catalogue row. UNION ALL keeps duplicates, and the result columns take the
        ' first branch's names, so a line's FasciaEta arrives as Fascia.
        Dim strSQL As String = "SELECT [Articolo]" &
                ",[Taglia]" &
                ",[Colore]" &
                ",Barcode.Barcode" &
                ",[Descrizione]" &
                ",[Marchio]" &
                ",[Reparto]" &
                ",[Gruppo]" &
                ",[Famiglia]" &
                ",[Sesso]" &
                "  ,[Fascia]" &
                ",[Continuativo]" &
                ",[Anno]" &
                ",[Stagione]" &
                ",[Costo]" &
                ",[Prezzo]" &
                ",[Modello]" &
                ",[Composizione]" &
                ",coalesce([PrezzoOriginale],0) as PrezzoOriginale" &
                ",coalesce([Sconto],0) as Sconto " &
                " FROM [Articolo] " &
                " left join Barcode on Articolo.IDArticolo=Barcode.IDArticolo " &
                " left join (select [ModificaPrezzi].IDArticolo, PrezzoOriginale, Sconto from [ModificaPrezzi] inner join " &
                "(SELECT max(ID) as lastID, IDArticolo FROM [ModificaPrezzi] " &
                " group by IDArticolo) as ultimo on ultimo.lastID=ModificaPrezzi.ID) as Prezzi on prezzi.IDArticolo=Articolo.IDArticolo " &
                " UNION ALL " &
                " SELECT D.[Articolo]" &
                ",D.[Taglia]" &
                ",D.[Colore]" &
                ",D.Barcode" &
                ",D.[Descrizione]" &
                ",D.[Marchio]" &
                ",D.[Reparto]" &
                ",D.[Gruppo]" &
                ",D.[Famiglia]" &
                " ,D.[Sesso]" &
                ",D.[FasciaEta]" &
                ",D.[Continuativo]" &
                ",D.[Anno]" &
                ",D.[Stagione]" &
                ",D.[Costo]" &
                ",D.[Prezzo]" &
                ",D.[Modello]" &
                ",D.[Composizione]" &
                ",D.[PrezzoOriginale]" &
                ",D.[Sconto] " &
                " FROM [DocumentiD] as D " &
                " left join Articolo as A on A.articolo=D.Articolo and A.Taglia=D.Taglia and A.Colore=D.Colore and A.Anno=D.Anno and A.Stagione=D.Stagione " &
                " where A.IDArticolo is null "
        ' Once the reader is open, the Finally closes it and disposes the command; the connection
        ' is not closed here.
        Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSQL, SQLDatabase.getDefaultOpenConnection)
        Dim dbDr As DbDataReader = cmd.ExecuteReader()
        Try

            While dbDr.Read
                Dim puoSconto As Integer
                ' ToString turns a database null into an empty string, which fails TryParse and
                ' leaves 0. The same happens for PrezzoOriginale below, and a Sconto with decimals
                ' also fails Integer.TryParse and becomes 0.
                If Not Integer.TryParse(dbDr.Item("Sconto").ToString, puoSconto) Then
                    puoSconto = 0
                End If
                Dim prOriginale As Decimal
                If Not Decimal.TryParse(dbDr.Item("PrezzoOriginale").ToString, prOriginale) Then
                    prOriginale = 0
                End If
                ' A zero discount counts as missing, so it is derived from the original and
                ' current prices instead.
                If puoSconto = 0 Then
                    Try
                        ' The derivation needs both prices to be positive, so a row without an
                        ' original price keeps discount 0. A null Prezzo makes CDec throw, which
                        ' is reported with the article code.
                        If prOriginale > 0 And CDec(dbDr.Item("Prezzo")) > 0 Then
                            puoSconto = ModificaPrezziManager.GetSconto(prOriginale, CDec(dbDr.Item("Prezzo")))
                        End If
                    Catch ex As Exception
                        ' The outer handler catches this exception, logs it and rethrows it, so
                        ' one bad row ends the whole read and no partial list is returned.
                        Throw New Exception("Errore nel recupero dello sconto per l'articolo: " & dbDr.Item("Articolo").ToString, ex)
                    End Try
                End If
                Try
                    ' Columns are matched by name, so these names must match the query's first
                    ' branch, for example Fascia rather than FasciaEta.
                    ris.Add(New DocumentiManager.Articolo() _
                                             With {.codice = dbDr.Item("Articolo").ToString _
                                            , .taglia = dbDr.Item("Taglia").ToString _
                                            , .colore = dbDr.Item("Colore").ToString _
                                            , .descrizione = dbDr.Item("Descrizione").ToString _
                                            , .barcode = dbDr.Item("Barcode").ToString _
                                            , .marchio = dbDr.Item("Marchio").ToString _
                                            , .reparto = dbDr.Item("Reparto").ToString _
                                            , .gruppo = dbDr.Item("Gruppo").ToString _
                                            , .famiglia = dbDr.Item("Famiglia").ToString _
                                            , .sesso = dbDr.Item("Sesso").ToString _
                                            , .fasciaEta = dbDr.Item("Fascia").ToString _
                                            , .continuativo = dbDr.Item("Continuativo").ToString _
                                            , .anno = dbDr.Item("Anno").ToString _
                                            , .stagione = dbDr.Item("Stagione").ToString _
                                            , .costo = CDec(dbDr.Item("Costo")) _
                                            , .prezzo = CDec(dbDr.Item("Prezzo")) _
                                            , .modello = dbDr.Item("Modello").ToString _
                                            , .composizione = dbDr.Item("Composizione").ToString _
                                            , .prezzoOriginale = prOriginale _
                                            , .Sconto = puoSconto
                                        })


                Catch ex As Exception
                    ' Names the article, size and colour of the failing row; a null Costo or
                    ' Prezzo that CDec cannot convert ends up here.
                    Throw New Exception("Errore nella lettura degli articoli. In particolare: " & dbDr.Item("Articolo").ToString & ", " & dbDr.Item("Taglia").ToString & ", " & dbDr.Item("colore").ToString, ex)
                End Try
            End While
        Catch ex As Exception
            ' The bare Throw rethrows the same exception with its stack trace intact after
            ' logging.
            MyLog.SystemError("DocumentiManager", "ERRORE nel recupero della lista articoli", ex)
            Throw
        Finally
            dbDr.Close()
            cmd.Dispose()
        End Try


        ' Reached only when every row converted; the list holds one entry per query row,
        ' duplicates included.
        Return ris
    End Function


    ''' <summary>
    ''' Value holder for one query row. Next to the settable prices it has read-only overloads that
    ''' take a shop id; these consult the price list at call time and store nothing they find.
    ''' </summary>
    Public Class Articolo
        Public Property codice() As String
            Get
                Return mCodice
            End Get
            Set(ByVal value As String)
                mCodice = value
            End Set
        End Property
        Public Property taglia() As String
            Get
                Return mTaglia
            End Get
            Set(ByVal value As String)
                mTaglia = value
            End Set
        End Property
        Public Property colore() As String
            Get
                Return mColore
            End Get
            Set(ByVal value As String)
                mColore = value
            End Set
        End Property
        Public Property descrizione() As String
            Get
                Return mDescrizione
            End Get
            Set(ByVal value As String)
                mDescrizione = value
            End Set
        End Property
        Public Property barcode() As String
            Get
                Return mBarcode
            End Get
            Set(ByVal value As String)
                mBarcode = value
            End Set
        End Property
        Public Property marchio() As String
            Get
                Return mMarchio
            End Get
            Set(ByVal value As String)
                mMarchio = value
            End Set
        End Property
        Public Property reparto() As String
            Get
                Return mReparto
            End Get
            Set(ByVal value As String)
                mReparto = value
            End Set
        End Property
        Public Property gruppo() As String
            Get
                Return mGruppo
            End Get
            Set(ByVal value As String)
                mGruppo = value
            End Set
        End Property
        Public Property famiglia() As String
            Get
                Return mFamiglia
            End Get
            Set(ByVal value As String)
                mFamiglia = value
            End Set
        End Property
        Public Property sesso() As String
            Get
                Return mSesso
            End Get
            Set(ByVal value As String)
                mSesso = value
            End Set
        End Property
        Public Property fasciaEta() As String
            Get
                Return mFasciaEta
            End Get
            Set(ByVal value As String)
                mFasciaEta = value
            End Set
        End Property
        Public Property continuativo() As String
            Get
                Return mContinuativo
            End Get
            Set(ByVal value As String)
                mContinuativo = value
            End Set
        End Property
        Public Property anno() As String
            Get
                Return mAnno
            End Get
            Set(ByVal value As String)
                mAnno = value
            End Set
        End Property
        Public Property stagione() As String
            Get
                Return mStagione
            End Get
            Set(ByVal value As String)
                mStagione = value
            End Set
        End Property
        Public Property costo() As Decimal
            Get
                Return mCosto
            End Get
            Set(ByVal value As Decimal)
                mCosto = value
            End Set
        End Property
        Public Property prezzo() As Decimal
            Get
                Return mPrezzo
            End Get
            Set(ByVal value As Decimal)
                mPrezzo = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the stored price when no shop is given or GetPrezzoDaListino is off. Otherwise
        ''' it looks up the price-list row for the shop and for this article's code, size, colour,
        ''' year and season on the requested day. It then returns what CalcolaImporto computes for
        ''' one unit from that row's price, discount and deduction. Without a row,
        ''' GetPrezzoAnagraficaDaListino decides between the stored price and 0.
        ''' </summary>
        Public ReadOnly Property prezzo(ByVal IDNegozio As String, Optional Data As Object = Nothing) As Decimal
            Get
                If String.IsNullOrEmpty(IDNegozio) OrElse CFGManager.GetPrezzoDaListino = False Then
                    'Controllo il prezzo
                    Return mPrezzo
                Else
                    Dim rQ As Date = Now
                    If Data IsNot Nothing Then
                        ' Data is read through its text form, so a Date or any string
                        ' Date.TryParse accepts will work, and anything else falls back to today.
                        ' Only the date part is passed on, so the time of day has no effect.
                        If Not Date.TryParse(CStr(Data), rQ) Then rQ = Now
                    End If
                    Dim rigaListino As RigaListinoPrezzi = ListinoPrezziManager.getRigaListino(IDNegozio, mCodice, mTaglia, mColore, mAnno, mStagione, rQ.Date, 1, False)
                    If rigaListino IsNot Nothing Then
                        ' This applies the row's discount and deduction, unlike prezzoOriginale
                        ' with a shop, so the two overloads differ whenever the row carries
                        ' either.
                        Return Scontrino.CalcolaImporto(1, rigaListino.Prezzo, rigaListino.Sconto, rigaListino.Deduzione, "VEN", False)
                    Else
                        If CFGManager.GetPrezzoAnagraficaDaListino Then
                            Return mPrezzo
                        Else
                            Return 0
                        End If
                    End If
                End If
            End Get
        End Property
        Public Property prezzoOriginale() As Decimal
            Get
                Return mPrezzoOriginale
            End Get
            Set(ByVal value As Decimal)
                mPrezzoOriginale = value
            End Set
        End Property
        ''' <summary>
        ''' When a list row is found, this returns the list row's price before any discount. Only
        ''' the fallbacks return the stored original price.
        ''' </summary>
        Public ReadOnly Property prezzoOriginale(ByVal IDNegozio As String, Optional Data As Object = Nothing) As Decimal
            Get
                If String.IsNullOrEmpty(IDNegozio) OrElse CFGManager.GetPrezzoDaListino = False Then
                    'Controllo il prezzo
                    Return mPrezzoOriginale
                Else
                    Dim rQ As Date = Now
                    If Data IsNot Nothing Then
                        If Not Date.TryParse(CStr(Data), rQ) Then rQ = Now
                    End If
                    ' Uses the same lookup arguments as the shop-aware price, so both read the
                    ' same row for the same shop and date.
                    Dim rigaListino As RigaListinoPrezzi = ListinoPrezziManager.getRigaListino(IDNegozio, mCodice, mTaglia, mColore, mAnno, mStagione, rQ.Date, 1, False)
                    If rigaListino IsNot Nothing Then
                        Return rigaListino.Prezzo
                    Else
                        If CFGManager.GetPrezzoAnagraficaDaListino Then
                            Return mPrezzoOriginale
                        Else
                            Return 0
                        End If
                    End If
                End If
            End Get
        End Property

        Public Property Sconto() As Integer
            Get
                Return mSconto
            End Get
            Set(ByVal value As Integer)
                mSconto = value
            End Set
        End Property

        Public Property modello() As String
            Get
                Return mModello
            End Get
            Set(ByVal value As String)
                mModello = value
            End Set
        End Property
        Public Property composizione() As String
            Get
                Return mComposizione
            End Get
            Set(ByVal value As String)
                mComposizione = value
            End Set
        End Property
        ''' <summary>
        ''' Used by the object initializer in getArticoli; every field starts as Nothing or 0.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Callers may give only code, size and colour. Then descrizione and barcode stay Nothing,
        ''' the other texts become empty strings, and the numbers become 0.
        ''' </summary>
        Public Sub New(ByVal codice As String _
                , ByVal taglia As String _
                , ByVal colore As String _
                , Optional ByVal descrizione As String = Nothing _
                , Optional ByVal barcode As String = Nothing _
                , Optional ByVal costo As Decimal = 0 _
                , Optional ByVal prezzo As Decimal = 0 _
                , Optional ByVal marchio As String = "" _
                , Optional ByVal reparto As String = "" _
                , Optional ByVal gruppo As String = "" _
                , Optional ByVal famiglia As String = "" _
                , Optional ByVal sesso As String = "" _
                , Optional ByVal fasciaEta As String = "" _
                , Optional ByVal continuativo As String = "" _
                , Optional ByVal anno As String = "" _
                , Optional ByVal stagione As String = "" _
                , Optional ByVal modello As String = "" _
                , Optional ByVal composizione As String = "" _
                , Optional ByVal prezzoOriginale As Decimal = 0 _
                , Optional ByVal sconto As Integer = 0
                )
            mCodice = codice
            mTaglia = taglia
            mColore = colore
            mDescrizione = descrizione
            mBarcode = barcode
            mCosto = costo
            mPrezzo = prezzo
            mMarchio = marchio
            mReparto = reparto
            mGruppo = gruppo
            mFamiglia = famiglia
            mSesso = sesso
            mFasciaEta = fasciaEta
            mContinuativo = continuativo
            mAnno = anno
            ' Goes through the property setter, which only assigns mStagione, so the effect
            ' matches the direct field writes around it.
            Me.stagione = stagione
            mModello = modello
            mComposizione = composizione
            mPrezzoOriginale = prezzoOriginale
            mSconto = sconto
        End Sub
        Private mCodice As String
        Private mTaglia As String
        Private mColore As String
        Private mDescrizione As String
        Private mBarcode As String
        Private mMarchio As String
        Private mReparto As String
        Private mGruppo As String
        Private mFamiglia As String
        Private mSesso As String
        Private mFasciaEta As String
        Private mContinuativo As String
        Private mAnno As String
        Private mStagione As String
        Private mCosto As Decimal
        Private mPrezzo As Decimal
        Private mPrezzoOriginale As Decimal
        Private mSconto As Integer
        Private mModello As String
        Private mComposizione As String
    End Class

    ''' <summary>EAN-13 codes for the barcode format 3.</summary>
    Public Class EAN
        ''' <summary>
        ''' The counter's digits as the 12 data digits (zeros on the left, the last 12 when longer)
        ''' followed by the check digit: weights 1 and 3 from the left, (10 - sum mod 10) mod 10.
        ''' </summary>
        Public Shared Function GetEAN13(ByVal Codice As String) As String
            ' Non-digit characters are dropped before padding, so A12-3 becomes 123 and then
            ' 000000000123.
            Dim cifre As String = New String((From c In Codice Where Char.IsDigit(c)).ToArray).PadLeft(12, "0"c)
            ' Keeps the rightmost 12 digits, so a longer counter loses its leading digits.
            cifre = cifre.Substring(cifre.Length - 12)
            Dim somma As Integer = 0
            For i As Integer = 0 To 11
                somma += CInt(Char.GetNumericValue(cifre(i))) * If(i Mod 2 = 0, 1, 3)
            Next
            ' For 000000000123 the weighted sum is 1*3 + 2*1 + 3*3 = 14, so (10 - 4) Mod 10 gives
            ' check digit 6 and the code 0000000001236.
            Return cifre & ((10 - somma Mod 10) Mod 10).ToString
        End Function
    End Class
End Class
